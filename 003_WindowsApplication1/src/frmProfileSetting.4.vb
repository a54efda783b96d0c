' Loads the stored profile (the LD, CDSL and NSDL usernames, passwords and connection strings,
' plus a display slab and a number of checkers) into the form, and turns toolbar clicks into
' events. Load builds the toolbar, locks the controls and hides Save and Logout. It then fills the
' fields from the first row returned by CryptingEngine.GetProfileDetails, or, when there is none,
' fills defaults and builds an insert query string. Clicks are matched by item name and raised as
' events for subscribers. Option Compare Text makes these name comparisons case-insensitive.
Option Compare Text

Imports System.Xml.XPath
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports LdSchil

Partial Public Class frmProfileSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These four events are raised only from brMainMenu_ItemClick, so whatever Edit, Save, Print
    ''' or Logout actually do lives in the subscribers.
    ''' </summary>
    Public Event evLogout As evLogoutEventHandler
    Public Event evEdit As evEditEventHandler
    Public Event evPrint As evPrintEventHandler
    Public Event evSave As evSaveEventHandler

#Region " Local Objects"
    ''' <summary>
    ''' Used in Load to build the toolbar, lock the controls and disable the close button.
    ''' </summary>
    Dim mobjToolBar As LDToolBar
    Dim mobjcls As LDcommonFunctions
    ''' <summary>
    ''' Set to gc_New only when no profile row exists, then appended to the gInsOrUp parameter of
    ''' the insert query.
    ''' </summary>
    Dim StrName As String
    ''' <summary>
    ''' Reset to False at the end of every successful load.
    ''' </summary>
    Dim NewItemFlag As Boolean
#End Region

    Private Sub frmProfileSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lobjDatatable As DataTable
        Try
            Me.Top = 0
            Me.Left = 0
            Dim alButtonList As New ArrayList
            Dim alItemList As New ArrayList
            Dim StrChildName As String = ""
            Dim StrChildValue As String = ""
            With alButtonList
                .Add(gc_Edit)
                .Add(gc_Save)
                .Add(gc_Print)
                .Add(gc_Logout)
            End With
            ' Creates the bar items from alButtonList, so the names added above are the ones
            ' matched in the loop below and in brMainMenu_ItemClick.
            Call mobjToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, alButtonList)
            ' Fields start read-only and the user must choose Edit before changing them.
            Call mobjcls.LD_EnableChange(Me, False)

            ' Items are late-bound as Object. After load only Edit, Print and any items other than
            ' Save and Logout are visible.
            For Each lobjbu As Object In brMainMenu.Items
                If lobjbu.Name = gc_Save Or lobjbu.Name = gc_Logout Then
                    lobjbu.Visible = False
                Else
                    lobjbu.Visible = True
                End If
            Next

            Call mobjcls.LD_DisableCloseButton(Me.Handle())

            lobjDatatable = CryptingEngine.GetProfileDetails()
            ' Only row 0 is read, and any further rows are ignored.
            If lobjDatatable.Rows.Count > 0 Then
                ctxtLdUsername.Text = Trim(lobjDatatable.Rows(0).Item("LDUSERNAME").ToString())
                ctxtLDPassword.Text = Trim(lobjDatatable.Rows(0).Item("LDPASSWORD").ToString())
                ctxtLDConnectionString.Text = Trim(lobjDatatable.Rows(0).Item("LDCONNECTION").ToString())
                ctxtCDSLUsername.Text = Trim(lobjDatatable.Rows(0).Item("CDSLUSERNAME").ToString())
                ctxtCDSLPassword.Text = Trim(lobjDatatable.Rows(0).Item("CDSLPASSWORD").ToString())
                ctxtCDSLConnectionString.Text = Trim(lobjDatatable.Rows(0).Item("CDSLCONNECTION").ToString())
                ctxtNSDLUserName.Text = Trim(lobjDatatable.Rows(0).Item("NSDLUSERNAME").ToString())
                ctxtNSDLPassword.Text = Trim(lobjDatatable.Rows(0).Item("NSDLPASSWORD").ToString())
                ctxtNSDLConnectionString.Text = Trim(lobjDatatable.Rows(0).Item("NSDLCONNECTION").ToString())
                ctxtDisplaySlab.Text = Trim(lobjDatatable.Rows(0).Item("DISPLAYSLAB").ToString())
                ' Val keeps the leading number, so "5x" gives 5 and an empty or non-numeric value
                ' gives 0, which the field then shows as "0".
                ntxtNoofCheckers.Text = Val(lobjDatatable.Rows(0).Item("NOOFCHECKER").ToString())
            Else
                ' With no stored profile, the fields are blank except the three connection
                ' strings, which come from gDevMode entries 0, 1 and 2.
                StrName = gc_New
                ctxtLdUsername.Text = ""
                ctxtLDPassword.Text = ""
                ctxtLDConnectionString.Text = gDevMode(0)
                ctxtCDSLUsername.Text = ""
                ctxtCDSLPassword.Text = ""
                ctxtCDSLConnectionString.Text = gDevMode(1)
                ctxtNSDLUserName.Text = ""
                ctxtNSDLPassword.Text = ""
                ctxtNSDLConnectionString.Text = gDevMode(2)
                ctxtDisplaySlab.Text = ""
                ntxtNoofCheckers.Text = ""
                ' Each parameter is a prefix token joined to its value. Credentials and connection
                ' strings go through CryptingEngine.Encrypt, while the display slab and checker
                ' count are added as plain text.
                Dim alParameters As New ArrayList
                Dim Str As String
                With alParameters
                    .Add(gc_ReplaceSTS)
                    .Add(gInsOrUp & StrName)
                    .Add(gInsLDU & CryptingEngine.Encrypt(ctxtLdUsername.Text))
                    .Add(gInsLDC & CryptingEngine.Encrypt(ctxtLDConnectionString.Text))
                    .Add(gInsCDSLUSER & CryptingEngine.Encrypt(ctxtCDSLUsername.Text))
                    .Add(gInsCDSLC & CryptingEngine.Encrypt(ctxtCDSLConnectionString.Text))
                    .Add(gInsNSDLU & CryptingEngine.Encrypt(ctxtNSDLUserName.Text))
                    .Add(gInsNSDLC & CryptingEngine.Encrypt(ctxtNSDLConnectionString.Text))
                    .Add(gInsDSLAB & ctxtDisplaySlab.Text)
                    .Add(gInsCHECKER & ntxtNoofCheckers.Text)
                    .Add(gInsLDPASS & CryptingEngine.Encrypt(ctxtLDPassword.Text))
                    .Add(gInsCDSLPASS & CryptingEngine.Encrypt(ctxtCDSLPassword.Text))
                    .Add(gInsNSDLPASS & CryptingEngine.Encrypt(ctxtNSDLPassword.Text))
                End With
                ' Merges the insert template with the parameters and the development database
                ' server, port and first database name.
                Str = FBDReplaceString(gc_QInsertProfileDetails, alParameters, gc_DevDBServer, gc_DevDBPort, gc_DevDBNAME(0), 1)
            End If
            NewItemFlag = False
            ' Passwords and connection strings stay disabled after load, whether or not a row was
            ' found.
            ctxtLDPassword.Enabled = False
            ctxtCDSLPassword.Enabled = False
            ctxtNSDLPassword.Enabled = False
            ctxtLDConnectionString.Enabled = False
            ctxtCDSLConnectionString.Enabled = False
            ctxtNSDLConnectionString.Enabled = False

            ' This runs only when loading succeeds; an exception skips it and the error
            ' handler hides the wait form instead.
            WaitForm.Instance("b", Nothing) = False
        Catch ex As Exception
            ' If loading fails, the wait form is still hidden before the error is reported, so it
            ' is not left showing.
            WaitForm.Instance("b", Nothing) = False
            LD_ErrorMassage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' RaiseEvent runs the subscribers synchronously, so an exception in any handler is caught here
    ''' and reported against this form.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = gc_Edit Then
                RaiseEvent evEdit()
            ElseIf e.Item.Name = gc_Save Then
                RaiseEvent evSave()
            ElseIf e.Item.Name = gc_Print Then
                RaiseEvent evPrint()
            ElseIf e.Item.Name = gc_Logout Then
                RaiseEvent evLogout()
            End If
        Catch ex As Exception
            LD_ErrorMassage(ex, Me)
        End Try
    End Sub

End Class
