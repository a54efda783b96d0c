' Prepares the client registration form when it loads. It fills the image combo editors with fixed
' text and value pairs and builds the toolbar. Which toolbar buttons are enabled depends on
' whether the form was opened from verification. It then reads property rows through a generated
' query and the service proxy to set the edit type and the existing-client flag. In verify mode it
' finally queries the client in mcclientcode. With Option Compare Text, the caption and
' property-value comparisons below ignore case.
Option Compare Text

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports O = Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars

Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraGrid

Imports DevExpress.Xpo.DB.Helpers
Imports System.Reflection.Emit
Imports DevExpress.XtraReports.UI
Imports TORVEDOR.clsConstants
Imports TORVEDOR.clsEnums.Constantsbm
Imports TORVEDOR.clsUtility
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.Office.Crypto
Imports DevExpress.XtraEditors.Filtering.Templates

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Repository editors are set up in the Load handler. Their Items and NullText must be filled
    ''' before the grid shows rows, or cells show raw 0/1 values.
    ''' </summary>
    Private cimageCombo As RepositoryItemImageComboBox
    Private cimageType As RepositoryItemImageComboBox
    Private cObjLoadFromExcel As Object
    Private ToolBar As LDToolBar
    Private ObjLd As LDcommonFunctions
    Private sDeleteScheme As String
    Private c_cJbBarrcodestatus As RepositoryItemGridLookUpEdit
    Private c_cJbIrdastatus As RepositoryItemGridLookUpEdit
    Private c_cJbReBarrcodestatus As RepositoryItemGridLookUpEdit
    Private c_cReclientStatus As RepositoryItemComboBox

    Friend cCboClientType As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend cCboClientTypeView As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private cedittype As String
    ''' <summary>
    ''' Set to True only when a property row equals EXISTING. Load never sets it back to False.
    ''' </summary>
    Private bexistingclient As Boolean
    Private bcalext As Boolean
    Private binsertcount As Integer
    Private objclGetEntries As TORVEDOR.clsUtility

    Private Sub frmclmastinst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '*******************************************************************
        '*  Module Name  : Client registration                               '
        '*******************************************************************
        Me.KeyPreview = True
        ' Works on the window handle, so the user has to leave through the toolbar rather than the
        ' title-bar close box.
        ObjLd.LD_DisableCloseButton(Me.Handle)

        Dim cresults As String = ""
        Dim ccresults As DataTable = New DataTable
        Dim hqrychrstatus As String = ""
        Me.Top = 0
        Me.Left = 0

        ' Each item maps a stored value of 0 or 1 to display text. The second argument is the
        ' value kept in the bound column.
        cimageCombo.Items.AddRange(New Object() { _
        New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ContextSensitiveHelpText_Scope.frmCLMast_CmbIrdaType_ln1, ContextSensitiveHelpText_Scope.frmCLMast_CmbIrdaType_ln2, 0), _
        New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ContextSensitiveHelpText_Scope.frmCLMast_CmbIrdaType_ln3, ContextSensitiveHelpText_Scope.frmCLMast_CmbIrdaType_ln4, 1)})
        cimageType.Items.AddRange(New Object() { _
        New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ContextSensitiveHelpText_Scope.frmCLMast_cCboStClock_ln5, ContextSensitiveHelpText_Scope.frmCLMast_cCboStClock_ln5, 0), _
        New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ContextSensitiveHelpText_Scope.frmCLMast_cCboStClock_ln6, ContextSensitiveHelpText_Scope.frmCLMast_cCboStClock_ln6, 1)})

        ' The value-0 item has empty text, so in this editor a 0 shows as blank. The view editor
        ' below gives 0 a visible caption instead.
        cCboClientType.Items.AddRange(New Object() { _
New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", 0), _
New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text, ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text, 1)})

        cCboClientTypeView.Items.AddRange(New Object() { _
       New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text1, ContextSensitiveHelpText_Scope.frmCLMast_cCboStClock_ln5, 0), _
       New DevExpress.XtraEditors.Controls.ImageComboBoxItem(ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text4, ContextSensitiveHelpText_Scope.frmCLMast_cCboStClock_ln6, 1)})

        ' Text shown when the cell value is null, so unset rows show a prompt rather than nothing.
        cimageCombo.NullText = ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text3

        ' The target is declared As Object, so these member assignments are bound at run time.
        ' Checked is stored as 1, and both unchecked and grayed are stored as 0.
        With cObjLoadFromExcel
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
            .AllowGrayed = 0D
            .CheckStyle = CType(-2, DevExpress.XtraEditors.Controls.CheckStyles)
        End With

        sDeleteScheme = ""
        Try
            Dim ToolbarItems As ArrayList
            ToolbarItems = New ArrayList()
            Dim cerrmsg As String = ""
            With ToolbarItems
                .Add(ContextSensitiveHelpText_Scope.frmCLMast_ToolbarItems)
                .Add(ContextSensitiveHelpText_Scope.frmCLMast_ToolbarItems_text1)
                .Add(ContextSensitiveHelpText_Scope.frmCLMast_ToolbarItems_text2)
                .Add(ContextSensitiveHelpText_Scope.frmCLMast_ToolbarItems_text3)
                .Add(ContextSensitiveHelpText_Scope.frmCLMast_ToolbarItems_text4)
                .Add(ContextSensitiveHelpText_Scope.frmCLMast_ToolbarItems_text5)
                .Add(ContextSensitiveHelpText_Scope.frmCLMast_ToolbarItems_text6)
            End With
            ' All toolbar items are enabled first. The loops below then disable only the ones the
            ' current mode forbids.
            LD_EnableAllToolBarItems(True)
            ToolBar.LD_ToolBar(Me, brMainMenu, Bar5, ToolbarItems)
            ' In verify mode only the toolno6 button stays enabled. Items with blank captions keep
            ' their current state, but every item still gets its caption as its hint.
            If mbcalledfromverify = True Then
                For Each lbarItem In brMainMenu.Items
                    If Not lbarItem.Caption.Trim = "" Then
                        If lbarItem.Caption = ContextSensitiveHelpText_Scope.frmCLMast_brMainMenu_toolno6 Then
                            lbarItem.Enabled = True
                        Else
                            lbarItem.Enabled = False
                        End If
                    End If
                    lbarItem.Hint = lbarItem.Caption
                Next
            Else
                ' Outside verify mode every button except toolno5 is enabled.
                For Each lbarItem In brMainMenu.Items
                    If lbarItem.Caption = ContextSensitiveHelpText_Scope.frmCLMast_brMainMenu_toolno5 Then
                        lbarItem.Enabled = False
                    Else
                        lbarItem.Enabled = True
                    End If
                    lbarItem.Hint = lbarItem.Caption
                Next
            End If

            ' The lookup editors share the same null prompt as cimageCombo.
            c_cJbBarrcodestatus.NullText = ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text3
            c_cJbIrdastatus.NullText = ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text3
            c_cJbReBarrcodestatus.NullText = ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text3
            c_cReclientStatus.NullText = ContextSensitiveHelpText_Scope.frmCLMast_csingantedcardedtejas_text3
            sblblClstatus.Text = ""
            sblbldtInward.Text = ""
            sblblmaker.Text = ""

            ccresults = Nothing
            ' The query text is built from the property code, the fixed argument 1, the trimmed
            ' upper-cased user id and the company code. getSelect runs it against the first
            ' connection string and returns a DataTable.
            cresults = objclGetEntries.getCheckupdate(gsPropCode, 1, UCase(gsUserId.Trim()), gsCompCode)
            ccresults = clsServiceProxy.getSelect(cresults, gsUserId, gsConName, gsConStrings(0), cerrmsg, gsCompCode)

            ' If the result is Nothing or has no rows, cedittype keeps its previous value and
            ' bexistingclient is left untouched.
            If ccresults IsNot Nothing Then
                If ccresults.Rows.Count > 0 Then
                    For i As Integer = 0 To ccresults.Rows.Count - 1
                        ' Every row is checked, and a later match overwrites hqrychrstatus. For
                        ' example, rows holding exists_rows and then EXISTING give hqrychrstatus =
                        ' exists_rows, cedittype = s212 and bexistingclient = True. The first
                        ' three branches all set cedittype to s212.
                        If ccresults.Rows(i)("propvalueckyc") = ContextSensitiveHelpText_Scope.exists_rows Then
                            hqrychrstatus = ContextSensitiveHelpText_Scope.exists_rows
                            cedittype = ContextSensitiveHelpText_Scope.s212

                        ElseIf ccresults.Rows(i)("propvalueckyc") = ContextSensitiveHelpText_Scope.REGISTRATIONSOLICIT Then
                            hqrychrstatus = ContextSensitiveHelpText_Scope.REGISTRATIONSOLICIT
                            cedittype = ContextSensitiveHelpText_Scope.s212
                        ElseIf ccresults.Rows(i)("propvalueckyc") = ContextSensitiveHelpText_Scope.s212 Then
                            hqrychrstatus = ContextSensitiveHelpText_Scope.s212
                            cedittype = ContextSensitiveHelpText_Scope.s212
                        ElseIf ccresults.Rows(i)("propvalueckyc") = ContextSensitiveHelpText_Scope.EXISTING Then
                            bexistingclient = True
                        End If

                    Next
                End If
            End If
            ' These per-session counters are reset on every load, before any client query can use
            ' them.
            bcalext = False
            binsertcount = 0

            If mbcalledfromverify = True Then
                ' Runs after the toolbar is restricted, so the loaded client is shown with only
                ' the verify button active.
                clientqueryclick(mcclientcode)
            End If

            ' Both checkboxes are display-only on this form.
            chkldWarehousingclient.Properties.ReadOnly = True
            chkldFiiclient.Properties.ReadOnly = True
        Catch ex As Exception
            LD_ErrorHandler(ex, Me)
        End Try
    End Sub

End Class
