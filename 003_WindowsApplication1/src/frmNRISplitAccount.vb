' Lets a user pick a file, copy it with LD_FileCopy, and then run the Pr_IP_NRI_FILETOAMSACCOUNTS
' procedure through objvb2ldtable to load that file into accounts. Toolbar clicks are routed by
' image index to the file picker, the import or the exit prompt. The shared field WebFileName
' links the two steps, so a file must be selected before the import will run. CloseFlag stays
' False until the exit prompt is confirmed, and while it is False every attempt to close the form
' is cancelled. Option Compare Text makes all string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports System.Text
Imports System.Drawing.Printing
Imports System.Threading
Imports System.IO
Imports TORVEDOR

Public Class frmNRISplitAccount
    Inherits DevExpress.XtraEditors.XtraForm
    Dim objcommon As New LDcommonFunctions
    Dim objConnection As New LDconnection
    ''' <summary>
    ''' Load sets this up as a check editor that stores decimal 1 when checked and decimal 0 when
    ''' unchecked, grayed or null.
    ''' </summary>
    Dim chckedcombo As New RepositoryItemCheckEdit
    Dim PartyDataTable As DataTable
    ''' <summary>
    ''' Only frmexit sets this to True, after the user confirms, so until then FormClosing keeps the
    ''' form open.
    ''' </summary>
    Dim CloseFlag As Boolean
    Dim ToolBarCall As LDToolBar
    Dim ImportThread As Thread
    ''' <summary>
    ''' Holds the text returned by the last import call, which frmImport tests for an "OK" prefix.
    ''' </summary>
    Dim PartyPrintReload As String = ""
    Dim PartyPrintCat As String = ""
    Dim PartyPrintMailout As String
    Dim DetailPrinting As String
    Dim SamePartyPrint As String = ""
    Dim SamePartyPrintCat As String = ""
    Dim dsParty As DataSet
    Dim dsd As New DataSet
    Dim WebFilePath As String = ""
    Dim DestinationFolder As String = ""
    Dim intRow As Integer = 0
    Dim intCol As Integer = 0
    Dim mainClosedflag As Boolean = False
    ''' <summary>
    ''' Set only after a successful copy in OpenFlieDailog and checked by frmImport before
    ''' importing.
    ''' </summary>
    Dim WebFileName As String
    Dim Objclass1 As New clsImportExport
    Dim ObjldMasterDetails As New clsLDmasterdetails
    Dim [COBJ] As New clsMasterLookup

    ''' <summary>
    ''' Cancels every close request, including Alt+F4, until frmexit has set CloseFlag.
    ''' </summary>
    Private Sub frmNRISplitAccount_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not CloseFlag Then
                e.Cancel = True
            End If
        Catch ex As Exception
            LD_MasterError(ex, Me)
        End Try
    End Sub

    '------------------frm Load Here
    Private Sub frmNRIATASplitAct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim yAList As New ArrayList
            Dim objTable As New DataTable
            Dim BankCode As String = ""
            Dim strFilter As String = ""
            objcommon.LD_DisableCloseButton(Me.Handle) 'prevent close
            Me.AutoSize = False
            Me.KeyPreview = True
            Me.Top = 0 : Me.Left = 0
            Me.MaximizeBox = False

            ' A blank or "NOTDEFINED" bank code, in any case, gives the bare branch code.
            ' Otherwise, for example, branch "BR01/" and bank "B7" give "BR01/B7/", because
            ' TrimEnd removes the trailing slash first.
            If LoggedbankCode.Trim = "" Or LoggedbankCode = "NOTDEFINED" Then
                DestinationFolder = Trim(LoggedBranchCode)
            Else
                DestinationFolder = Trim(LoggedBranchCode).TrimEnd("/") + "/" + LoggedbankCode.Trim + "/"

            End If

            yAList.Add("ldMainMenu") : yAList.Add("NRI Split Account")
            yAList.Add("Bar1")
            ToolBarCall = New LDToolBar()
            ToolBarCall.LD_Toolbar(Me, BarManagerFatcaExp, Bar1, yAList)

            Dim chk As RepositoryItemCheckEdit
            chk = chckedcombo

            ' Decimal values are used so that bound cells holding 1 or 0 match the checked and
            ' unchecked states exactly.
            chk.ValueChecked = 1D
            chk.ValueUnchecked = 0D
            chk.ValueGrayed = 0D
            chk.NullStyle = StyleIndeterminate.Unchecked
            chk.NullText = 0D
            chk.ValueGrayed = 0D


        Catch ex As Exception
            LD_MasterError(ex, Me)
        End Try
    End Sub
    Public Sub frmexit()
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close..?", "Add " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                CloseFlag = True
                mainClosedflag = True
                ' A State of 1 is ConnectionState.Open, so a connection that is already closed is
                ' left alone.
                If objConn.gcConn.State = 1 Then
                    objConn.gcConn.Close()
                End If
                ' Re-enables the menu entry so the form can be opened again once this one is gone.
                frmMenu.mnuNRISplitAccount.Enabled = True
                GC.Collect()
                System.GC.SuppressFinalize(Me)

                ' CloseFlag must already be True at this point, or FormClosing would cancel this
                ' Close.
                Me.Close()
                Dispose(mainClosedflag)
            End If
        Catch ex As Exception
            LD_MasterError(ex, Me)
        End Try
    End Sub

    Private Sub BarManagerFatcaExp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarManagerFatcaExp.ItemClick
        Try
            ' Items are told apart by their image index rather than their name, and any index
            ' other than 0, 1 or 2 is ignored.
            Select Case e.Item.ImageIndex
                Case 0 : frmFile()
                Case 1 : frmImport()
                Case 2 : frmexit()
            End Select
        Catch ex As Exception
            LD_MasterError(ex, Me)
        End Try
    End Sub
    Private Sub OpenFlieDailog()
        Try

            If frmMenu.Cmdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim fileSavedPath As String
                Dim strFilename As New Text.StringBuilder
                If frmMenu.Cmdlg.FileName = "" Then Exit Sub
                ' Cleared before the copy, so if the copy fails no earlier file stays selected for
                ' import.
                WebFileName = ""
                Dim SelectedFileName As String = frmMenu.Cmdlg.SafeFileName
                fileSavedPath = frmMenu.Cmdlg.FileName
                Dim DestinationFolder As String = ""
                If LoggedbankCode.Trim = "" Or LoggedbankCode = "NOTDEFINED" Then
                    DestinationFolder = Trim(LoggedBranchCode)
                Else
                    DestinationFolder = Trim(LoggedBranchCode).TrimEnd("/") + "/" + LoggedbankCode.Trim + "/"
                End If
                Dim SourceFilePath As String = System.IO.Path.GetDirectoryName(fileSavedPath)
                ' Passes the folder and the file name separately. When LD_FileCopy returns False,
                ' the method exits and WebFileName stays empty.
                If Not LD_FileCopy(SourceFilePath, SelectedFileName) Then Exit Sub
                WebFileName = SelectedFileName
                Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("File Selected Successfuly.", "Import Excel in " + Me.Text, MessageBoxButtons.OK)

            End If
        Catch ex As Exception
            LD_MasterError(ex, Me)
        End Try
    End Sub
    Public Sub frmFile()
        OpenFlieDailog()
    End Sub
    Public Sub frmImport()
        Try

            ' In VB, a Nothing string equals "", so a file that was never selected also falls
            ' through to the "Select Excel File" prompt.
            If Not WebFileName = "" Then
                Dim DestinationFolder As String = ""
                Dim ParentReCal As ArrayList
                Dim ChildReCal As ArrayList
                ParentReCal = New ArrayList
                ChildReCal = New ArrayList
                Dim drp As String
                Dim drC As String
                ' Turns the two checkboxes into the "Y"/"N" flags the procedure receives as
                ' DeactivateParent and ClearPartyDetails.
                If ChkDeactivateParent.Checked = True Then
                    drp = "Y"
                Else
                    drp = "N"
                End If
                If chkOnlyDelete.Checked = True Then
                    drC = "Y"
                Else
                    drC = "N"
                End If
                Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want import this party..?", "Import Excel in " + Me.Text, MessageBoxButtons.YesNo)
                If Result = Windows.Forms.DialogResult.Yes Then

                    ' Each parameter is a "Name=Value" string with ProcedureName first, and the
                    ' list ends with an entry that has no "=".
                    ParentReCal.Add("ProcedureName=Pr_IP_NRI_FILETOAMSACCOUNTS")
                    ParentReCal.Add("FILENAME=" + WebFileName)
                    ParentReCal.Add("Username=" + LoggedUserName)
                    ParentReCal.Add("ClearPartyDetails=" + drC)
                    ParentReCal.Add("DeactivateParent=" + drp)
                    ParentReCal.Add("LD_EXE_ClientLevelMaintenance")

                    PartyPrintReload = objvb2ldtable.objvb2ldtable("GetParameters", ParentReCal, mainMenuName, mainUserName, mainSystemDate(0), 1)


                    ' Success is judged only by the first two characters, ignoring case. A reply
                    ' such as "ok 12 rows" counts as success, and any other reply is shown to the
                    ' user word for word.
                    If UCase(Mid(PartyPrintReload, 1, 2)) = "OK" Then
                        Result = DevExpress.XtraEditors.XtraMessageBox.Show("Import completed successfully. ", Me.Text)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(PartyPrintReload, Me.Text)
                    End If
                End If
            Else
                Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Select Excel File..!", "Import Excel in " + Me.Text, MessageBoxButtons.OK)

            End If
        Catch ex As Exception
            LD_MasterError(ex, Me)
        End Try
    End Sub

End Class
