' Loads a user list into a navigator and sets up the toolbar when the form opens, and blocks
' closing unless bReqPassWord is True. On load, the form moves to the screen's top-left corner and
' registers its toolbar buttons. cUserListTableStructure then runs a query from objUti.getuser and
' binds the result to DNFillDisplay. After that, the first row's first column is passed to
' filllistview. Option Compare Text makes every string comparison in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    Private objToobar As LDToolBar
    Private dtUserList As DataTable
    Private objLDCom As LDCommonFunctions
    Private Event evLoadLoan As evLoadLoanEventHandler
    Private Event evLoadCurrency As evLoadCurrencyEventHandler
    Private Event evLoadBorrower As evLoadBorrowerEventHandler
    Private Event evLoadBorrowerDNStatus As evLoadBorrowerDNStatusEventHandler
    Private Event evLoadPaymentCurrency As evLoadPaymentCurrencyEventHandler
    Private Event evLoadPayment As evLoadPaymentEventHandler
    Private Event evLoadExchange As evLoadExchangeEventHandler
    Private Event evfrmUserBack As evfrmUserBackEventHandler

    Private Event evLoginBackFromChild As evLoginBackFromChildEventHandler
    Private bReqPassWord As Boolean
    Private objUti As TORVEDOR.clsUtility
    Private Sub frmUser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While bReqPassWord is False, every close request is cancelled, so the form can close
        ' only after that field becomes True.
        If bReqPassWord = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmUser_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        objLDCom.LD_DisableCloseButton(Me.Handle)
        ' Space opens and closes the user-level dropdown instead of the default shortcut.
        ccboUserLevel.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        Me.Top = 0
        Me.Left = 0
        Try
            Dim arrayStr As New ArrayList
            arrayStr.Add(E_Button_ID_USER_EDIT)
            arrayStr.Add(E_Button_ID_USER_ADD)
            arrayStr.Add(E_Button_ID_USER_SEARCH)
            arrayStr.Add(E_Button_ID_USER_EXIT)
            arrayStr.Add(E_Button_ID_USER_DELETE)
            arrayStr.Add(E_Button_ID_SAVE)
            arrayStr.Add(E_Button_ID_PRINT)
            arrayStr.Add(E_Button_ID_USER_EDIT_REDO)
            objToobar.LD_ToolBar(Me, brMainMenu, Bar1, arrayStr)

            '1)create a usersift table structure 
            cUserListTableStructure()
            'c! create a usersift datatable 
            cAddColumUserList()

            ' This equals Rows.Count > 0. The first column of the first row picks the record to
            ' show, so an empty table skips filllistview.
            If Not dtUserList.Rows.Count <= 0 Then
                filllistview(dtUserList.Rows(0)(0).ToString)
            End If
            objLDCom.LD_EnableChange(Me, False)
            'c! enable toolbar menu item 
            For Each item In brMainMenu.Items
                ' The delete button starts disabled and every other toolbar item starts enabled.
                If item.ID = E_Button_ID_USER_DELETE Then
                    item.Enabled = False
                Else
                    item.Enabled = True
                End If
            Next
            WaitForm.Instance.bIsCancel = False
        Catch ex As Exception
            'c! for error lof tracking
            Handle_Error(ex, Me)
        End Try
    End Sub
    'c! Create a table in the data 
    Private Sub cUserListTableStructure()
        Try
            'c! created a User Table 
            Dim sError As String = ""
            Dim sSQL As String = ""
            ' The query text comes from getuser with LoginSID, 1, an empty string and token. It is
            ' then run against the first connection string.
            sSQL = objUti.getuser(LoginSID, 1, "", token)

            dtUserList = LD_ViewTable(sSQL, CommandTypeText, EmptyText, ConnectionString(0), sError, token)

            'c! if can't create user datasift table have error end
            If sError.Trim.Substring(0, 2) <> RET_SUCCESS Then
                XtraMessageBox.Show(sError.Substring(2).Trim, MSG_ERROR_TITLE & Me.Text, MessageBoxButtons.OK)

                Return
            End If
            'c! if all data are ok, bind the data to user datasift navigator
            If dtUserList.Rows.Count > 0 Then
                DNFillDisplay.DataSource = dtUserList.DefaultView
            End If

        Catch ex As Exception
            'c! for error lof tracking
            Handle_Error(ex, Me)
        End Try

    End Sub

End Class
