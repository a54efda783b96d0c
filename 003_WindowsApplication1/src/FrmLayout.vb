' Lets the current user store a report layout XML file in LDPROJ.LD_Term_Report under a chosen
' name and mark it as the default. On load, the user's saved layout names for the report are put
' into the combo box, and each change to the name looks up the stored LayoutCode to set the
' default checkbox. Saving reads the file from the config folder, deletes any row with the same
' user, report and name, then inserts a new row that holds the file bytes as a BLOB. ReportId and
' XmlFileName must be set before the form loads or saves, because both read them. Option Compare
' Text makes every "=" string comparison here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Object
Imports System.Data
Imports System.Diagnostics
Imports TORVEDOR
Imports CCMService.Common

Public Class FrmLayout
    ''' <summary>
    ''' Exposed as a String but stored in the Integer rptId, so each get and set converts
    ''' implicitly. A value that cannot convert to Integer throws.
    ''' </summary>
    Public Property ReportId() As String
        Get
            Return rptId
        End Get
        Set(ByVal Value As String)
            If rptId = Value Then Return
            rptId = Value
        End Set
    End Property
    Dim rptId As Integer
    ''' <summary>
    ''' A file name relative to glbPara.strConfig_Path. SaveReportLayoutXTC opens and reads this
    ''' file.
    ''' </summary>
    Public Property XmlFileName() As String
        Get
            Return xmlname
        End Get
        Set(ByVal Value As String)
            If xmlname = Value Then Return
            xmlname = Value
        End Set
    End Property
    Dim xmlname As String
    Public Property reportName() As String
        Get
            Return rptName
        End Get
        Set(ByVal Value As String)
            If rptName = Value Then Return
            rptName = Value
        End Set
    End Property
    Dim rptName As String
    ''' <summary>
    ''' Fills the layout list and locks the user and report boxes. Because the query filters by the
    ''' upper-cased user id, only that user's layouts for this report appear.
    ''' </summary>
    Private Sub FrmLayout_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim lcl_Str_SQL As String = "", dt As New DataTable
            Dim LcxmlFileName As String = ""

            lcl_Str_SQL = ""
            lcl_Str_SQL &= " Select Report_Id_Srno Id_Srno, layoutcode, ldtermtable,layoutname "
            lcl_Str_SQL &= " From LDPROJ.LD_Term_Report"
            lcl_Str_SQL &= " where report_id_srno=" & rptId
            lcl_Str_SQL &= " and userid='" + glbPara.userid.Trim.ToUpper + "'"
            ' When GOActive is "1", a fresh Rnd() value is appended to the SQL, the statement is
            ' logged, and it is encrypted before ReadTable receives it. The same steps are
            ' repeated before every query in this form.
            If glbPara.GOActive = "1" Then
                glbPara.GORandom = CStr(Rnd())
                lcl_Str_SQL &= glbPara.GORandom
                Logger.WriteLog(LogCategory.Information, "LDPublic.vb >>" & lcl_Str_SQL)
                lcl_Str_SQL = CommonCryptoEngine.EncryptSql(lcl_Str_SQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Information, "EncryptSQL >>" & lcl_Str_SQL)
            End If
            Dim strErr As String = String.Empty
            dt = LDPublic.ReadTable(lcl_Str_SQL, glbPara.userid, glbPara.Server, glbPara.passsystem(0), strErr, glbPara.GOActive)
            ' ReadTable reports success through a status string that starts with "OK". Any other
            ' prefix is treated as an error, and the text after the first two characters is shown.
            If strErr.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(strErr.Substring(2), "แจ้งเตือน" + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            End If
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                CboLayoutName.Properties.Items.Add(dt.Rows(i)("layoutname"))
            Next
            cTxtUserName.Enabled = False
            nTxtReportcode.Enabled = False
            cTxtUserName.Text = glbPara.userid
            ' rptId is converted implicitly to its decimal text for display.
            nTxtReportcode.Text = rptId

        Catch ex As Exception
            Dim lcl_int_linenumber As Integer
            Dim st As New StackTrace(ex, True)
            ' The last frame in an exception's stack trace is the method that caught it, so this
            ' gives a line within this handler. It is 0 when no symbols are available.
            lcl_int_linenumber = st.GetFrame(st.FrameCount - 1).GetFileLineNumber

            XtraMessageBox.Show(Me, "onload " + ex.Message + " in " + System.Reflection.MethodInfo.GetCurrentMethod().Name + ", Line " + CStr(lcl_int_linenumber), glbMsg.caption)
        End Try
    End Sub
    Private Sub hleExit_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink
        Me.Close()
    End Sub

    Private Sub hleSave_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink
        Try

            ' Refuses an empty name and the reserved name in glbAdmin. The admin check compares
            ' upper-cased text, so "admin" and "Admin" are both refused.
            If CboLayoutName.Text.Trim = "" Then
                XtraMessageBox.Show("กรุณาป้อนค่าชื่อ Layout" + "(ในภาษาไทย)", "Layout ยังไม่ระบุ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf CboLayoutName.Text.ToUpper.Trim = glbAdmin.ToUpper Then
                XtraMessageBox.Show("ไม่สามารถระบุ Layout เท่ากับคำว่า " + glbAdmin + " ได้", "Layout ยังไม่ระบุ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                'ไม่ต้องตรวจสอบการซ้ำ
                If SaveReportLayoutXTC(rptId, XmlFileName, CboLayoutName.Text.ToUpper.Trim, chkIsDefault.Checked, reportName) Then
                    XtraMessageBox.Show("บันทึกสำเร็จ", "สำเร็จ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Else
                    XtraMessageBox.Show("บันทึกไม่สำเร็จ", "สำเร็จ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            Dim lcl_int_linenumber As Integer
            Dim st As New StackTrace(ex, True)
            lcl_int_linenumber = st.GetFrame(st.FrameCount - 1).GetFileLineNumber

            XtraMessageBox.Show(Me, "onload " + ex.Message + " in " + System.Reflection.MethodInfo.GetCurrentMethod().Name + ", Line " + CStr(lcl_int_linenumber), glbMsg.caption)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the INSERT affects exactly one row. File and connection errors are
    ''' not caught here and propagate to hleSave_OpenLink's handler.
    ''' </summary>
    Private Function SaveReportLayoutXTC(ByVal pararptid As Integer, ByVal paraXmlFileName As String, ByVal paralayoutname As String, ByVal paraIsdefault As String, paraReportName As String)
        Dim sql_str As String = ""
        Dim strOK As String = ""

        Dim dt As New DataTable
        ' Turns "True"/"False" into "Y"/"N", which is stored in LayoutCode and later read back to
        ' set the checkbox.
        If paraIsdefault = "True" Then
            paraIsdefault = "Y"
        Else
            paraIsdefault = "N"
        End If

        ' Reads the whole layout file into memory. A missing file throws, and an empty file gives
        ' a zero-length array (upper bound -1).
        Dim fs10 As New FileStream(glbPara.strConfig_Path & "\" & paraXmlFileName, FileMode.Open, FileAccess.Read)
        Dim img10(CInt(fs10.Length - 1)) As Byte
        Dim read10 As Integer = fs10.Read(img10, 0, Convert.ToInt32(fs10.Length))
        fs10.Close()
        Dim connectionstring As String
        ' This direct connection is used only for the INSERT. The DELETE goes through ReadTable
        ' with the same credentials.
        Dim myoraconnx As New Oracle.ManagedDataAccess.Client.OracleConnection
        connectionstring = "User ID=" + glbPara.userid + ";Data source= " & _
        glbPara.Server + ";password=" + glbPara.passsystem(0) + _
         ";Persist Security Info=True"
        myoraconnx = New Oracle.ManagedDataAccess.Client.OracleConnection(connectionstring)
        myoraconnx.Open()
        Dim rowcount As Integer = 0
        Dim p2 As New Oracle.ManagedDataAccess.Client.OracleParameter
        ' Doubles single quotes so the name stays inside its SQL literal, for example O'NEIL
        ' becomes O''NEIL. The same escaped name is used in both the DELETE and the INSERT.
        paralayoutname = paralayoutname.Replace("'", "''")
        sql_str = ""
        ' Removes the row for this user, report and name so that the INSERT acts as a replace.
        sql_str &= "Delete From LdProj.LD_TERM_REPORT where userid='" + glbPara.userid + "'"
        sql_str &= " and report_id_srno=" & pararptid
        sql_str &= " and layoutname='" + paralayoutname + "'"
        If glbPara.GOActive = "1" Then
            glbPara.GORandom = CStr(Rnd())
            sql_str &= glbPara.GORandom
            Logger.WriteLog(LogCategory.Information, "LDPublic.vb >>" & sql_str)
            sql_str = CommonCryptoEngine.EncryptSql(sql_str, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Information, "EncryptSQL >>" & sql_str)
        End If
        dt = LDPublic.ReadTable(sql_str, glbPara.userid, glbPara.Server, glbPara.passsystem(0), strOK, glbPara.GOActive)
        ' If the DELETE fails, the method stops before inserting and returns False.
        If Not strOK.StartsWith("OK") Then
            myoraconnx.Close()
            Return False
        End If
        ' Each of the three branches builds the same INSERT statement, so the DELETE result does
        ' not change what is inserted.
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                sql_str = "INSERT INTO LDPROJ.LD_TERM_REPORT(userid,report_id_srno,LayoutName,LayoutCode,ldtermtable) values ('" + glbPara.userid + "'," & _
                pararptid & ",'" + paralayoutname + "','" + paraIsdefault + "',:1)"
            Else
                sql_str = ""
                sql_str &= "INSERT INTO LDPROJ.LD_TERM_REPORT(userid,report_id_srno,LayoutName,LayoutCode,ldtermtable) values ('" + glbPara.userid + "'," & pararptid & ",'" + paralayoutname + "','" + paraIsdefault + "',:1)"
            End If
        Else
            sql_str = ""
            sql_str &= "INSERT INTO LDPROJ.LD_TERM_REPORT(userid,report_id_srno,LayoutName,LayoutCode,ldtermtable) values ('" + glbPara.userid + "'," & pararptid & ",'" + paralayoutname + "','" + paraIsdefault + "',:1)"
        End If
        ' The :1 placeholder is bound by a parameter named "1", typed as a BLOB, that carries the
        ' file bytes into ldtermtable.
        Dim mycommand As New Oracle.ManagedDataAccess.Client.OracleCommand(sql_str, myoraconnx)
        p2 = New Oracle.ManagedDataAccess.Client.OracleParameter
        p2.OracleDbType = Oracle.ManagedDataAccess.Client.OracleDbType.Blob
        p2.ParameterName = CStr(1)
        p2.Value = img10
        mycommand.Parameters.Add(p2)

        rowcount = mycommand.ExecuteNonQuery
        If rowcount = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs on every edit of the combo text, not only when an item is picked. It syncs the default
    ''' checkbox with the stored LayoutCode.
    ''' </summary>
    Private Sub CboLayoutName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboLayoutName.EditValueChanged
        Try
            Dim lcl_Str_SQL As String = "", dt As New DataTable, strErr As String = ""

            lcl_Str_SQL = ""

            lcl_Str_SQL &= " Select LayoutCode"
            lcl_Str_SQL &= " From LDPROJ.LD_Term_Report"

            lcl_Str_SQL &= " where report_id_srno=" & rptId
            lcl_Str_SQL &= " and userid='" + glbPara.userid.Trim.ToUpper + "'"
            ' The name is upper-cased to match how SaveReportLayoutXTC stores it, and its quotes
            ' are doubled for the SQL literal.
            lcl_Str_SQL &= " And layoutname='" + CboLayoutName.Text.ToUpper.Replace("'", "''") + "'"

            If glbPara.GOActive = "1" Then
                glbPara.GORandom = CStr(Rnd())
                lcl_Str_SQL &= glbPara.GORandom
                Logger.WriteLog(LogCategory.Information, "LDPublic.vb >>" & lcl_Str_SQL)
                lcl_Str_SQL = CommonCryptoEngine.EncryptSql(lcl_Str_SQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Information, "EncryptSQL >>" & lcl_Str_SQL)
            End If
            dt = LDPublic.ReadTable(lcl_Str_SQL, glbPara.userid, glbPara.Server, glbPara.passsystem(0), strErr, glbPara.GOActive)
            If strErr.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(strErr.Substring(2), "สำเร็จ", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            End If
            ' If no row matches, for example a new name still being typed, the checkbox keeps its
            ' current state.
            If dt.Rows.Count > 0 Then
                ' Only a LayoutCode of "Y" (or "y", under Option Compare Text) checks the box. Any
                ' other value clears it.
                If dt.Rows(0).Item(0) = "Y" Then
                    chkIsDefault.Checked = True
                Else
                    chkIsDefault.Checked = False
                End If
            End If
        Catch ex As Exception
            Dim lcl_int_linenumber As Integer
            Dim st As New StackTrace(ex, True)
            ' As in the load handler, the line is taken from this method's own frame.
            lcl_int_linenumber = st.GetFrame(st.FrameCount - 1).GetFileLineNumber

            XtraMessageBox.Show(Me, "onload " + ex.Message + " in " + System.Reflection.MethodInfo.GetCurrentMethod().Name + ", Line " + CStr(lcl_int_linenumber), glbMsg.caption)
        End Try
    End Sub

End Class
