' Lets the current user save a layout XML file for a report under a named layout in tblCcmLayout,
' optionally flagged as default. On load it lists the user's existing layout names for the report
' in the combo, and choosing or typing a name looks up that layout's default flag to preset the
' check box. Saving reads the file from the local output folder as bytes and either updates the
' matching row or inserts a new one, binding the bytes as a BLOB. ReportId and XmlFileName should
' be set before the form is shown, since Load and Save read the backing fields directly. Option
' Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports System
Imports System.IO
Imports System.Data
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports System.Diagnostics
Imports System.Reflection
Imports System.Timers

Public Class FrmLayout
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GrpDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LblLayout As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lBLUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nTxtReportcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LblCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccFirmMaster As DevExpress.XtraEditors.StyleController
    Friend WithEvents hleExit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents hleSave As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents CboLayoutName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents chkIsDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblIsDefault As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Report code used in every query; it stays 0 until ReportId is set.
    ''' </summary>
    Private mnReportid As Integer
    ''' <summary>
    ''' File name relative to gcLocalOutPutFolder whose bytes become the stored layout.
    ''' </summary>
    Private mcXmlFileName As String
    Private mcreportname As String

    ''' <summary>
    ''' Exposed as String but stored as Integer, so a set converts implicitly: "42" stores 42, a
    ''' non-numeric string throws an InvalidCastException, and Get returns the number as text.
    ''' </summary>
    Public Property ReportId() As String
        Get
            Return mnReportid
        End Get

        Set(ByVal value As String)
            If mnReportid = value Then
                Return
            End If

            mnReportid = value

        End Set
    End Property

    Public Property XmlFileName() As String
        Get
            Return mcXmlFileName
        End Get

        Set(ByVal value As String)
            ' Under Option Compare Text this check is case-insensitive, so setting "Layout.XML"
            ' after "layout.xml" keeps the first spelling.
            If mcXmlFileName = value Then
                Return
            End If

            mcXmlFileName = value

        End Set
    End Property

    Public Property reportName() As String
        Get
            Return mcreportname
        End Get

        Set(ByVal value As String)
            If mcreportname = value Then
                Return
            End If

            mcreportname = value

        End Set
    End Property

    Private Sub FrmLayout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lcLoadSql As String = ""
            Dim ldtLayoutData As DataTable = New DataTable
            Dim lcErrorMsg As String = ""
            Dim lni As Integer

            lcLoadSql = ""
            ' Lists the current user's saved layout names for this report; the operator is matched
            ' trimmed and upper-cased, with quotes doubled for the SQL literal.
            lcLoadSql += " Select Upper(tblCcmLayout.cReportname) as cReportname "
            lcLoadSql += " From tblCcmLayout tblCcmLayout "
            lcLoadSql += " Where tblCcmLayout.nReportcode = " & mnReportid
            lcLoadSql += " and Trim(cOperator) = '" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'"

            Dim lcError As String = String.Empty
            ldtLayoutData = ModDataCall.LD_DataTable(lcLoadSql, gcUserId, gcUserPass, gcDataString(0), lcError)
            ' LD_DataTable reports through lcError: a "99" prefix means success, and anything else
            ' is an error whose text follows the first two characters.
            If lcError.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcError.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            ' Existing names only fill the drop-down; the user may still type a new name, which
            ' saving then inserts as a new row.
            For lni = 0 To ldtLayoutData.Rows.Count - 1
                CboLayoutName.Properties.Items.Add(ldtLayoutData.Rows(lni)("creportname"))
            Next
            ' Shown read-only because saving takes the user from gcUserId and the report from
            ' mnReportid, not from these boxes.
            cTxtUserName.Enabled = False
            nTxtReportcode.Enabled = False
            cTxtUserName.Text = gcUserId
            nTxtReportcode.Text = mnReportid

        Catch ex As Exception
            ' With file info requested, the last frame of the exception's trace is this method, so
            ' the line shown falls inside it; it reads 0 when no debug symbols are present.
            Dim lcStackTrace As StackTrace = New StackTrace(ex, True)
            Dim lnLineNumber As Integer = lcStackTrace.GetFrame(lcStackTrace.FrameCount - 1).GetFileLineNumber()
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & ControlChars.NewLine & "Method : " & MethodBase.GetCurrentMethod.Name & ControlChars.NewLine & "Line No : " & lnLineNumber, "LD CCM Error")
        End Try

    End Sub

    Private Sub hleExit_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink
        Me.Close()
    End Sub

    Private Sub hlesave_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink
        Try
            Dim llSave As Boolean

            If CboLayoutName.Text.Trim = "" Then
                XtraMessageBox.Show("Layout Name Can not be Blank", "Layout Master", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' "Default" is refused in any letter case, since both sides are upper-cased before
            ' comparing.
            If CboLayoutName.Text.ToUpper.Trim = "Default".ToUpper Then
                XtraMessageBox.Show("Layout Name Could not be Default", "Layout Master", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            ' The name is saved upper-cased and trimmed, so "my view " and "MY VIEW" address one
            ' row. Checked is a Boolean passed to a String parameter and arrives as "True", which
            ' CCM_SaveLayOut maps to "Y".
            llSave = CCM_SaveLayOut(mnReportid, mcXmlFileName, CboLayoutName.Text.ToUpper.Trim, chkIsDefault.Checked, reportName)

            If llSave Then
                XtraMessageBox.Show("Layout has been Saved", "LD CCM", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Else
                XtraMessageBox.Show("Layout has been Not Saved", "LD CCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            Dim lcStackTrace As StackTrace = New StackTrace(ex, True)
            Dim lnLineNumber As Integer = lcStackTrace.GetFrame(lcStackTrace.FrameCount - 1).GetFileLineNumber()
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & ControlChars.NewLine & "Method : " & MethodBase.GetCurrentMethod.Name & ControlChars.NewLine & "Line No : " & lnLineNumber, "LD CCM Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the insert or update touched exactly one row; with no declared return
    ''' type the result is an Object that the caller tests as a Boolean. The connection opened here
    ''' has pooling off and is closed in the Finally whether the statement succeeds or throws.
    ''' </summary>
    Private Function CCM_SaveLayOut(ByVal lnreportid As Integer, ByVal lcXmlFileName As String, ByVal lclayoutname As String, ByVal lcdefault As String, ByVal lcreportname As String)
        Dim lcSaveSql As String = ""
        Dim lcError As String = ""

        Dim ldtLayoutData As DataTable = New DataTable
        Dim lccmd As OracleCommand
        Dim lnRowsAffected As Integer
        Dim oParam3White As OracleParameter

        ' The Boolean text "True" equals "TRUE" under Option Compare Text, so a checked box yields
        ' "Y" and anything else yields "N".
        If lcdefault = "TRUE" Then
            lcdefault = "Y"
        Else
            lcdefault = "N"
        End If


        Dim blobBytes() As Byte
        Dim fs As FileStream = New FileStream(gcLocalOutPutFolder & "\" & lcXmlFileName, FileMode.Open, FileAccess.Read)
        ' ReDim takes the upper bound, so Length - 1 gives exactly Length bytes: a 100-byte file
        ' fills indices 0 to 99, and an empty file gives an empty array.
        ReDim blobBytes(fs.Length - 1)
        fs.Read(blobBytes, 0, Convert.ToInt32(fs.Length))
        fs.Close()

        Dim con As OracleConnection = New OracleConnection
        Dim constring As String

        constring = "User Id=" & gcUserId & ";Password=" & gcUserPass & ";Data Source=" & gcDataString(0) & ";Pooling=FALSE;"
        con = New OracleConnection(constring)
        con.Open()
        Try


        lnRowsAffected = 0
        oParam3White = New OracleParameter
        lcSaveSql = ""
        ' Looks for a row with the same operator, report code and upper-cased layout name to
        ' choose between update and insert.
        lcSaveSql += " select coperator from tblccmlayout where coperator='" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'"
        lcSaveSql += " and nreportcode=" & lnreportid
        lcSaveSql += " and creportname='" & lclayoutname.Replace("'", "''") & "'"

        ldtLayoutData = ModDataCall.LD_DataTable(lcSaveSql, gcUserId, gcUserPass, gcDataString(0), lcError)

        ' A Nothing result is treated like no matching row, so the save falls back to an insert.
        If Not IsNothing(ldtLayoutData) Then
            If ldtLayoutData.Rows.Count > 0 Then
                ' Only the layout bytes and default flag change; the operator, report code and
                ' name select the row found above.
                lcSaveSql = "update tblccmlayout    set creportlayout = :BlobParameter,         cisdefault = '" & lcdefault & "'   where coperator = '" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'     and nreportcode = " & lnreportid & "     and creportname = '" & lclayoutname.Replace("'", "''") & "'"
            Else
                lcSaveSql = ""
                lcSaveSql = lcSaveSql & "Insert into tblccmlayout (coperator,nreportcode,creportname,creportlayout,cisdefault) values ('" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'," & lnreportid & ",'" & lclayoutname.Replace("'", "''") & "',:BlobParameter, '" & lcdefault & "')"
            End If
        Else
            lcSaveSql = ""
            lcSaveSql = lcSaveSql & "Insert into tblccmlayout (coperator,nreportcode,creportname,creportlayout,cisdefault) values ('" & gcUserId.Trim.ToUpper.Replace("'", "''") & "'," & lnreportid & ",'" & lclayoutname.Replace("'", "''") & "',:BlobParameter, '" & lcdefault & "')"
        End If

        ' The file bytes go through the :BlobParameter bind variable rather than the SQL text;
        ' with a single bind variable, ODP.NET's default positional binding matches it even though
        ' the parameter name has no colon.
        lccmd = New OracleCommand(lcSaveSql, con)
        oParam3White = New OracleParameter

        oParam3White.OracleDbType = OracleDbType.Blob
        oParam3White.ParameterName = "BlobParameter"
        oParam3White.Value = blobBytes

        lccmd.Parameters.Add(oParam3White)

        lnRowsAffected = lccmd.ExecuteNonQuery()

        ' The statement targets one operator, report code and name, so any count other than one is
        ' reported as not saved.
        If lnRowsAffected = 1 Then
            Return True
        Else
            Return False
        End If
        Finally
            con.Close()
            con.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Runs on every edit of the combo, whether a name is picked or typed, to show that layout's
    ''' stored default flag.
    ''' </summary>
    Private Sub CboLayoutName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboLayoutName.EditValueChanged

        Try
            Dim lcLoadSql As String = ""
            Dim lcDataTable As DataTable = New DataTable
            Dim lcErrorMsg As String = ""

            lcLoadSql = ""
            lcLoadSql += " Select Upper(tblCcmLayout.cIsdefault) as cIsdefault "
            lcLoadSql += " From tblCcmLayout tblCcmLayout "
            lcLoadSql += " Where tblCcmLayout.nReportcode = " & mnReportid
            lcLoadSql += " and Trim(cOperator) = '" & gcUserId.Trim.ToUpper.Replace("'", "''") & "' "
            ' Upper-casing both sides matches the typed name regardless of case.
            lcLoadSql += " and Upper(cReportname) = '" & CboLayoutName.Text.ToUpper.Replace("'", "''") & "' "

            lcDataTable = ModDataCall.LD_DataTable(lcLoadSql, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)
            If lcErrorMsg.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrorMsg.Substring(2), "LD CCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' When no row matches, as with a newly typed name, the check box keeps its current
            ' state.
            If lcDataTable.Rows.Count > 0 Then
                If lcDataTable.Rows(0)(0) = "Y" Then
                    chkIsDefault.Checked = True
                Else
                    chkIsDefault.Checked = False
                End If
            End If

        Catch ex As Exception
            Dim lcStackTrace As StackTrace = New StackTrace(ex, True)
            Dim lnLineNumber As Integer = lcStackTrace.GetFrame(lcStackTrace.FrameCount - 1).GetFileLineNumber()
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & ControlChars.NewLine & "Method : " & MethodBase.GetCurrentMethod.Name & ControlChars.NewLine & "Line No : " & lnLineNumber, "LD CCM Error")
        End Try


    End Sub
End Class
