' Handles four form events for an institutional client record: saving, switching to edit, starting
' a new entry and searching the database. Save and edit both ask objRefClient for a mode 3 query
' on the entered client code, run it through clsDBAccess.GetValues and read MESSAGETYPE from the
' first row to decide whether to go on. Save then sends a list of tagged parameters to a stored
' procedure and acts on a reply that starts with a status tag. Search loads the chosen code
' through retrivefromdatabase. Option Compare Text makes every string comparison in the file,
' including the MESSAGETYPE, company code and toolbar caption checks, case-insensitive.
Option Compare Text

Imports CCMMenu
Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports DevExpress.XtraSpreadsheet.Utils
Imports CCMLib.DocumentManagement
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity
Imports CCMLib.Constants
Imports DevExpress.Office.Crypto
Imports DXVALID_MSG_TYPE
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Linq.Expressions
Imports DXVALID = CCMLib.CCM_DXCOMMON.CCM_DXValidation


Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    Dim pcTable As DataTable
    Dim p_objToolBars As LDToolBar
    Dim p_objCommon As LDcommonFunctions
    Dim pcFormClosing As Boolean
    ''' <summary>
    ''' Holds a CCMActionStatus value. It is CCMEdit after select, CCMNOAction while a save is being
    ''' sent, and empty after a save that does not return CERRORTAG.
    ''' </summary>
    Dim m_ActionStatus As String
    Private mIsAddnew As Boolean
    ''' <summary>
    ''' Sent to the save procedure as the client auto ID parameter.
    ''' </summary>
    Private m_ValidateID As Integer
    Private mIsCopyimesdata As Boolean
    Private mIsupdatedirectclient As Boolean
    Private mIssetDummyclientcode As Boolean
    ''' <summary>
    ''' Builds the query strings used here: mode 3 for the client status check and mode 12 for the
    ''' search list.
    ''' </summary>
    Private objRefClient As TORVEDOR.clsMasterother


    ''' <summary>
    ''' Each check below ends the save early by showing a message, so the confirmation prompt
    ''' appears only after every check has passed.
    ''' </summary>
    Private Sub mnusaveclmastinst_ItemClick() Handles Me.SaveClientMaster
        Dim pclDelRowIDList As New ArrayList
        Dim cmdString As String
        Dim dttable As DataTable
        Dim m_ExstclientCode As String = ""
        Dim m_groupCodes As String = ""
        Try
            Dim pcpath As String = CCMRegConstants.CCMRegLD
            Dim pcDefFolder As String = ""
            If GetCcmPath(pcpath, pcDefFolder) = False Then Exit Sub

            If Me.ctxtClientCode.Text = "" Then
                Dim message = XtraMessageBox.Show(CCMMsgConstants.CCMMsgAlert, CCMMsgConstants.CCMMsgQuestionCaption & Me.Text)
                Exit Sub
            End If

            ' The first lookup only tests that the client code returns at least one row. Getting
            ' no rows at all is reported as "no group found".
            m_ExstclientCode = Me.objRefClient.getClientBrokUpdation(USERID, 3, Me.ctxtClientCode.Text.Trim, "", "", "", 0, "", DBConnection)
            dttable = clsDBAccess.GetValues(m_ExstclientCode, SqlConnectionString, ConnectionType, Username(0), m_groupCodes, DBConnection)
            If dttable Is Nothing OrElse dttable.Rows.Count = 0 Then
                Dim message1 = XtraMessageBox.Show(CCMMsgConstants.CCMNOGROUPFOUND, CCMMsgConstants.CCMMsgQuestionCaption & Me.Text)
                Cursor = Cursors.Arrow
                Exit Sub
            End If
            dttable = Nothing
            dttable = Nothing

            m_ExstclientCode = ""
            ' The same status query is run again. Only the first row's MESSAGETYPE is read, and
            ' the three cases are tested in order. A type that matches none of them lets the save
            ' go on.
            m_ExstclientCode = Me.objRefClient.getClientBrokUpdation(USERID, 3, Me.ctxtClientCode.Text.Trim, "", "", "", 0, "", DBConnection)
            dttable = clsDBAccess.GetValues(m_ExstclientCode, SqlConnectionString, ConnectionType, Username(0), m_groupCodes, DBConnection)

            If dttable IsNot Nothing Then
                If dttable.Rows.Count > 0 Then
                    If dttable.Rows(0).Item("MESSAGETYPE").ToString = LMESSAGETYPE Then
                        Dim message1 = XtraMessageBox.Show(CCMMsgConstants.CCMMsgLeftUpClientStatus, CCMMsgConstants.CCMMsgQuestionCaption & Me.Text)
                        Exit Sub
                    ElseIf dttable.Rows(0).Item("MESSAGETYPE").ToString = CAUTIONTYPE Then
                        ' A caution-type client blocks the save except when compcode(16) is NCFS
                        ' in any letter case, in which case the save continues to the prompt.
                        If compcode(16) <> "NCFS" Then
                            XtraMessageBox.Show(CCMMsgConstants.CCMMsgNSDLClientAddingSPlAlerts, CCMMsgConstants.CCMMsgQuestionCaption & Me.Text)
                            Exit Sub
                        End If
                    ElseIf dttable.Rows(0).Item("MESSAGETYPE").ToString = reasoncode Then
                        Dim message1 = XtraMessageBox.Show(CCMMsgConstants.CCMMsgExistingCollClient, CCMMsgConstants.CCMMsgQuestionCaption & Me.Text)
                        Exit Sub
                    End If
                End If
            End If
            dttable = Nothing
            Dim myResult As String
            myResult = XtraMessageBox.Show(CCMMsgConstants.SaveChanges, CCMMsgConstants.CCMMsgQuestionCaption & Me.Text, MessageBoxButtons.YesNoCancel)
            ' This is set before the list is built, so the SAVETAG entry always carries
            ' CCMNOAction, not the edit status set by select.
            m_ActionStatus = CCMActionStatus.CCMNOAction
            If myResult = DialogResult.Yes Then
                ' Each entry is a parameter tag joined to its value as one string. For example,
                ' ACDBTAG & True gives the tag followed by the text "True", and ISLDUPCLIENTPAR &
                ' 0 gives the tag followed by "0".
                With pclDelRowIDList
                    .Add(USERIDPAR)
                    .Add(SAVETAG & m_ActionStatus)
                    .Add(CLIENTAUTOIDPAR & Me.m_ValidateID)
                    .Add(CLIENTCODEPAR & Me.ctxtClientCode.Text.Trim)
                    .Add(BRANCHCODEPAR & Me.ctxtLDowncode.Text.Trim)
                    .Add(TERMINALIDPAR & Me.ctxtLDTerminalID.Text.Trim)
                    .Add(FIRMNAMEPAR & Me.leldfirmname.EditValue.Trim)
                    .Add(RBRANCHIDPAR & Me.ctxtLDBranchcode.Text.Trim)
                    .Add(COMPCODEPAR & compcode(0))
                    .Add(CLIENTTYPEPAR & CTYPEMAIN)
                    .Add(ACDBTAG & True)
                    ' L_NVL turns an empty menu definition into "", so the tag is still sent with
                    ' no value.
                    .Add(LVMENUIDPAR & L_NVL(myLvClientDefinition, ""))
                    .Add(ISLDUPCLIENTPAR & 0)
                End With
                cmdString = clsDBAccess.StoredProcedure(OBJCLIENTMAST, pclDelRowIDList, SqlConnectionString, ConnectionType, Username(0), 1)
                WaitForm.Instance("Caption", Nothing) = False
                ' The first two characters of the procedure's reply are a status tag and the rest
                ' is the message, so the reply must be at least two characters long. When the tag
                ' equals CERRORTAG, the message is shown and the entered values stay in place. Any
                ' other tag shows the message and clears the form for a new entry.
                If cmdString.Substring(0, 2) = CERRORTAG Then
                    XtraMessageBox.Show(cmdString.Substring(2), CCMMsgConstants.CCMMsgQuestionCaption & Me.Text, MessageBoxButtons.OK)
                Else
                    XtraMessageBox.Show(cmdString.Substring(2), CCMMsgConstants.CCMMsgQuestionCaption & Me.Text, MessageBoxButtons.OK)
                    ' After a save that is not an error, the action status is cleared before the
                    ' controls are reloaded and reset, so the form starts the next entry with no
                    ' pending action.
                    m_ActionStatus = ""
                    LoadnewPkgEntryControls(Me)
                    ResetNewEntry()
                End If
            ElseIf myResult = DialogResult.No Then
                ' No closes the prompt and keeps the entered data. Cancel below throws the entry
                ' away without saving.
                Exit Sub
            ElseIf myResult = DialogResult.Cancel Then
                ResetNewEntry()
            End If
        Catch ex As Exception
            CCMMsgBoxShow(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Moves the form into edit mode. Here only the LMESSAGETYPE status blocks editing. No caution
    ''' or reason check is made, and there is no test for an empty client code.
    ''' </summary>
    Private Sub selectclmastinst_ItemClick() Handles Me.SelectClientMaster
        Dim Cmdstring As String = ""
        Dim DtTable As DataTable
        Dim cmdWhere As String = ""
        Dim m_ExstclientCode As String = ""
        Try
            Dim pcpath As String = CCMRegConstants.CCMRegLD
            Dim pcDefFolder As String = ""
            If GetCcmPath(pcpath, pcDefFolder) = False Then Exit Sub
            DtTable = Nothing
            m_ExstclientCode = ""
            m_ExstclientCode = Me.objRefClient.getClientBrokUpdation(USERID, 3, Me.ctxtClientCode.Text.Trim, "", "", "", 0, "", DBConnection)
            DtTable = clsDBAccess.GetValues(m_ExstclientCode, SqlConnectionString, ConnectionType, Username(0), cmdWhere, DBConnection)
            If DtTable IsNot Nothing Then
                If DtTable.Rows.Count > 0 Then
                    If DtTable.Rows(0).Item("MESSAGETYPE").ToString = LMESSAGETYPE Then
                        Dim message1 = XtraMessageBox.Show(CCMMsgConstants.CCMMsgLeftUpClientStatusEdit, CCMMsgConstants.CCMMsgQuestionCaption & Me.Text)
                        Exit Sub
                    End If
                End If
            End If
            ' These steps run in order. The toolbar call comes first, then the loop turns off the
            ' items captioned Cancel and Save, overriding whatever state that call gave them.
            m_ActionStatus = CCMActionStatus.CCMEdit
            p_objCommon.LD_EnableChange(Me, True)
            p_objToolBars.LD_EnableDisableToolBar(Me.brMainMenu, "SAVE")
            Dim dropDownItem As Object
            For Each dropDownItem In brMainMenu.Items
                If dropDownItem.Caption = "Cancel" Or dropDownItem.Caption = "Save" Then
                    dropDownItem.Enabled = False
                End If
            Next
            ' The main client info and BO detail groups stay locked, and the dummy client code
            ' controls are turned off. This limits what can be edited to the controls that
            ' EnableDisableControlsClmastinst(True) opens.
            Me.grpmainclientinfo.Enabled = False
            EnableDisableControlsClmastinst(True)
            Me.grpBOdetails.Enabled = False
            ' All three mode flags are set to True on every entry into edit mode.
            mIsCopyimesdata = True
            mIsupdatedirectclient = True
            mIssetDummyclientcode = True
            Me.ctxtDummyClientcode.Enabled = False
            Me.Btnsetdummysetting.Enabled = False
            DxValidationProvider1.EnableValidation()
        Catch ex As Exception
            CCMMsgBoxShow(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A confirmed add-new closes this form instead of clearing it. pcFormClosing and mIsAddnew are
    ''' set before Close, so any handler that runs during closing already sees them.
    ''' </summary>
    Private Sub mnuaddnewclmastinst_ItemClick() Handles Me.AddNewClientMaster
        Try
            If XtraMessageBox.Show(CCMMsgConstants.CCMMsgAddNew, CCMMsgConstants.CCMMsgCaption + Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                pcFormClosing = True
                mIsAddnew = True
                With frmMenu
                    ' The menu item is enabled again so that a new instance can be opened from the
                    ' main menu.
                    .mnuinstclmastnew.Enabled = True
                End With

                p_objCommon = Nothing
                p_objToolBars = Nothing
                pcTable = Nothing
                MyBase.Close()
            End If
        Catch ex As Exception

            CCMMsgBoxShow(ex, Me)
        End Try

    End Sub

    Private Sub mnusearchfrmdatabse_ItemClick() Handles Me.SearchClientMaster
        Dim mcFrmCommonSearch As New frmCommonSearch
        Dim cmdString As String = ""
        Dim cmdDef As String = ""
        Dim pcGrpCount As Integer = 0
        Try
            ' On the default shared database the mode 12 query is rebuilt and narrowed by a
            ' CLIENTSTATUS condition for CTYPEDP. On any other database it is used as is.
            cmdString = Me.objRefClient.getInstitutionalClientMast(USERID, 12, "", "", "", "", "", "", "", "", "", "", "", 0)
            If CCMBASEDATABASE = SD_GROUP_DB_Constants.Default_SharedDB Then
                cmdString = ""
                cmdString = Me.objRefClient.getInstitutionalClientMast(USERID, 12, "", "", "", "", "", "", "", "", "", "", "", 0)
                cmdString = cmdString & CCMAND(CLIENTSTATUS, CTYPEDP)

            End If
            ' The shared group code filter is cleared before the search dialog runs.
            GroupCodeString = ""
            With mcFrmCommonSearch
                .pcColWidth = "20,39"
                .pcSearchFormCap = CFETCHDATAFRMNDB
                .Height = 348
                .SearchSQL = cmdString
                .OrderBy = CCLIENTCODE_TAG
                ' These column names are offered as the dialog's search fields, and results are
                ' ordered by client code.
                .SearchFiledsList = "CLIENTCODE,CLIENTNAME,PENNO,RT_ITNO,ADDRESS,CITY,CONTPER,TELNO,PERADDRESS,PERCITY,PERPIN,CONTFAX,CONTEMAIL,ACCEMAIL,CLTYPE"
                Dim DlgRes As System.Windows.Forms.DialogResult = .ShowDialog(Me)

            End With
            ' An empty return string means nothing was picked, so nothing loads. Otherwise the
            ' string is split on VBSEP and its first field is taken as the client code. For
            ' example, a return of code VBSEP name loads the code part.
            If mcFrmCommonSearch.pcSearchRetString <> "" Then
                Dim pcAddSearchString() As String = Split(mcFrmCommonSearch.pcSearchRetString, VBSEP, -1, CompareMethod.Text)
                Me.mcclientcode = pcAddSearchString(0).ToString
                Call retrivefromdatabase(Me.mcclientcode)
            End If
        Catch ex As Exception
            CCMMsgBoxShow(ex, Nothing)
        Finally
            ' The dialog is disposed in Finally, so it is released even when loading the record
            ' throws an error.
            mcFrmCommonSearch.Dispose()
        End Try
    End Sub

End Class
