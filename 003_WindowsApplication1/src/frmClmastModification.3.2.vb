' Handles the client-modification screen: its constructor builds the detail user controls, and
' Load builds a toolbar that depends on the login type and swaps the split container's right panel
' between a branch upload panel and a document tab control. Toolbar clicks are routed by item name
' to form-level routines, and Escape asks before clearing the form. Shared fields hold a category
' code, margin limits and many status flags. A scheme's margin limits are read from tblbrokscheme
' to validate an amount, and a helper checks that a client is selected. Option Compare Text makes
' every string "=" here ignore case, so "Save", "Branch" and "Clear" also match other casings.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors

Imports System.Data.SqlClient

Imports System.Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.IO

Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' The setter converts the value with CStr, so a value that cannot become a string throws here;
    ''' the getter returns the stored string typed as Object.
    ''' </summary>
    Private Property pcSourceFile As Object
        Get
            Return mcSourceFile
        End Get
        Set(value As Object)
            mcSourceFile = CStr(value)
        End Set
    End Property

    Private Property pcTargetFile As Object
        Get
            Return mcTargetFile
        End Get
        Set(value As Object)
            mcTargetFile = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Toolbar builder, working table and common helper are created once per form instance and
    ''' reused across toolbar actions.
    ''' </summary>
    Private WithEvents moCcmTooltip As CCMToolTipCtrl = Nothing
    Private moLDToolBar As New LDToolBar
    Private moDataTable As New DataTable
    Private moblanktable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Form-level flags all start False.
    ''' </summary>
    Dim str As String = ""
    Dim boolClientDetails As Boolean = False
    Dim boolAddressDetails As Boolean = False
    Dim boolContactDetails As Boolean = False
    Dim boolNomineeDetails As Boolean = False
    Dim boolProxyDetails As Boolean = False
    Dim boolAuthoDetails As Boolean = False

    Dim boolClientStatusDetails As Boolean = False
    Dim boolODINDietDetails As Boolean = False
    Dim boolMobileTrading As Boolean = False
    Dim boolMarginTrading As Boolean = False
    Dim boolPromotionalSMS As Boolean = False
    Dim boolSEBI10000retain As Boolean = False
    Dim boolSchemeCode As Boolean = False
    Dim boolAnnualIncomeDetails As Boolean = False
    Dim boolUserDefinedDetails As Boolean = False
    Dim boolAadharupdate As Boolean = False
    Dim boolCategorychange As Boolean = False
    Dim boolInternetTrading As Boolean = False
    Dim boolLocationChange As Boolean = False
    Dim boolMandatory As Boolean = False
    Dim boolbendpdt As Boolean = False

    ' comon final file
    Dim mcinParamFileName As String = String.Empty
    ''' <summary>
    ''' Each file-name field starts empty.
    ''' </summary>
    Dim mcbankFileName As String = String.Empty
    Dim mcDpFileName As String = String.Empty
    Dim mcSegmentFileName As String = String.Empty
    Dim mckradirectorFileName As String = String.Empty
    Dim mcPoaFileName As String = String.Empty
    Dim mcSignImageFileName As String = String.Empty
    Dim mcchangedtFileName As String = String.Empty
    Dim mcChequeFileName As String = String.Empty
    Dim mcUserDefinedFileName As String = String.Empty

    Dim boolchkbouncemod As Boolean = False
    Dim boolchkunclearmod As Boolean = False
    Dim boolchkrefundablemod As Boolean = False
    Dim lcreversalbrokflagmod As String = ""
    Dim lcreversalschemecode As String = ""
    Dim mcBenAccount As Boolean = False
    Dim mcbenacchecking As Boolean = True

    Dim mcbenificiaryname As String = ""
    Dim mcfilename As String = ""
    Dim lcfilename As String = ""

    Dim loPcLoadDoc As DevExpress.XtraEditors.PopupContainerControl = New DevExpress.XtraEditors.PopupContainerControl
    Dim loPdfViewerLoadDoc As DevExpress.XtraPdfViewer.PdfViewer = New DevExpress.XtraPdfViewer.PdfViewer
    Dim lopicedit As DevExpress.XtraEditors.PictureEdit = New DevExpress.XtraEditors.PictureEdit

    Dim lcsebi10000retaindiff As String




    ''' <summary>
    ''' Starts as "N".
    ''' </summary>
    Dim lcodindietflag As String = "N"
    ''' <summary>
    ''' Margin limits written by checkstockmarginmoneymod; after a call they keep the limits of the
    ''' last scheme that had a nonzero limit, where 0 means no limit on that side.
    ''' </summary>
    Dim lnmaxamount As Int32 = 0
    Dim lnminamount As Int32 = 0

    ''' <summary>
    ''' The builder is paired with "|" as the field separator held beside it.
    ''' </summary>
    Dim strchangestFile As New StringBuilder
    Dim FileSeparator As String = "|"

#End Region

    Dim lodataset As New DataSet
    Dim dtImagePath As New DataTable

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before InitTabs creates
    ''' the detail user controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitTabs()
    End Sub

    Private Property pEConDietSeg As Object

    ''' <summary>
    ''' Assigns a new instance of each detail user control to its field, so every form instance
    ''' starts with its own empty controls.
    ''' </summary>
    Private Sub InitTabs()
        loUsrcontactDetails = New usrContactDetails
        lousraddressDetails = New usrAddressDetails
        lousrNomineeDetails = New usrNomineeDetails
        lousrClientDetails = New usrClientDetails
        lousrDpDetails = New usrDpDetails
        lousrBankDetails = New usrBankDetails
        lousrOtherDetails = New usrOtherDetails
        lousrproxyDetails = New usrProxyDetails
        lousrsegmentdetails = New usrSegmentDetails
        lousrcheckentry = New usrCheckEntry
        lousruserdefined = New UsrUserDefined
        lousrOtherDetails2 = New UsrOtherDetails2
    End Sub

    ''' <summary>
    ''' Receives keys before the focused control only because Load sets KeyPreview to True.
    ''' </summary>
    Private Sub frmClmastModification_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try
            Dim loKey As Object = Keys.ControlKey
            Dim lccontrolflag As String = ""


            ' Escape asks for confirmation: Yes clears through frmsubclear and No leaves the form
            ' untouched. F3 does nothing, and any other key returns at once.
            If e.KeyCode = Keys.Escape Then

                lccontrolflag = DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If lccontrolflag = DialogResult.Yes Then
                    frmsubclear()
                ElseIf lccontrolflag = DialogResult.No Then
                    Exit Sub
                End If

            ElseIf e.KeyCode = Keys.F3 Then

            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' Same error pattern as the other handlers: the exception is passed as Object, with
            ' this form, to CatchOperations, then assigned back.
            Dim oerror As Object
            oerror = ex
            generalmodule.CatchOperations(oerror, Me)
            ex = oerror
        End Try

    End Sub


    ''' <summary>
    ''' Returns True unless the amount breaks a limit of the scheme for the firm. No table or no
    ''' matching row leaves it True. If an exception is caught, the function returns whatever it
    ''' held at that point.
    ''' </summary>
    Public Function checkstockmarginmoneymod(ByVal lcschemecode As String, ByVal lcfirm As String, ByVal lnmarginamt As Int32) As Boolean

        Dim lcquery As String = ""
        Dim lcresult As String = ""
        Dim lccompanyname As String = ""
        Dim lcfirmname As String = ""

        Dim lnrecordcount As Int32 = 0
        Dim lndpid As Int32 = 0

        Dim lodatatable As New DataTable
        Dim lcrecordcheck As String = ""
        Dim lcdummyrecord As String = ""
        Dim lccreditaccount As String = ""

        checkstockmarginmoneymod = True

        Try

            lcquery = ""

            ' Single quotes in the firm and scheme values are doubled so they stay inside the SQL
            ' string literals.
            lcquery = lcquery & "select tblbrokscheme.nmarginmoneymin,tblbrokscheme.nmarginmoneymax " & _
                    " from tblbrokscheme where cfirmnumber ='" & Replace(lcfirm, "'", "''") & "' "

            lcquery = lcquery & " and cschemecode='" & Replace(lcschemecode, "'", "''") & "'"

            lodatatable = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcresult)

            If Not lodatatable Is Nothing Then
                If lodatatable.Rows.Count > 0 Then
                    ' Limits apply only when at least one is positive. Each side is checked only
                    ' if it is nonzero. Example: min 5000, max 0, amount 3000 fails the minimum
                    ' and shows "Minimum Margin Amount is 5000".
                    If lodatatable.Rows(0)("NMARGINMONEYMIN") > 0 Or lodatatable.Rows(0)("NMARGINMONEYMAX") > 0 Then
                        lnminamount = lodatatable.Rows(0)("NMARGINMONEYMIN")
                        lnmaxamount = lodatatable.Rows(0)("NMARGINMONEYMAX")
                        If lnminamount <> 0 Then
                            If lnmarginamt < lnminamount Then : checkstockmarginmoneymod = False : End If
                        End If
                        If lnmaxamount <> 0 Then
                            If lnmarginamt > lnmaxamount Then : checkstockmarginmoneymod = False : End If
                        End If
                        If (checkstockmarginmoneymod = False) Then
                            ' The message depends on which limits exist. Min 0 and max 10000 with
                            ' amount 12000 gives the maximum message. Min 1000 and max 10000 with
                            ' amount 500 gives "between 1000 and 10000".
                            If lnminamount = 0 Then : DevExpress.XtraEditors.XtraMessageBox.Show("Maximum Margin Amount is " & lnmaxamount, "Margin Amount Checking") : ElseIf lnmaxamount = 0 Then : DevExpress.XtraEditors.XtraMessageBox.Show("Minimum Margin Amount is " & lnminamount, "Margin Amount Checking") : Else : DevExpress.XtraEditors.XtraMessageBox.Show("Margin Amount should be between " & lnminamount & " and " & lnmaxamount, "Margin Amount Checking") : End If
                        End If
                    End If
                End If
            End If

            checkstockmarginmoneymod = checkstockmarginmoneymod

        Catch ex As Exception
            Dim oerror As Object
            oerror = ex
            CatchOperations(oerror, Nothing)
            ex = oerror

        End Try
    End Function

    ''' <summary>
    ''' getdata runs before the Try block, so an exception from it is not handled by this routine's
    ''' CatchOperations.
    ''' </summary>
    Private Sub frmClmastModification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getdata()

        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        ' Moves the form to the top-left corner.
        Me.Top = 0
        Me.Left = 0

        Try

            ' Lets the form's KeyDown handler see Escape before child controls do.
            Me.KeyPreview = True
            brMainMenu.Images = ImageCollection1

            Dim lcMenu As Collections.ArrayList = New Collections.ArrayList
            Dim strFormName As String = ""
            ' Branch logins get category "I", a menu that includes New, editing enabled through
            ' LD_EnableChange, and Save and Browse disabled until later actions enable them.
            If gLoginType.ToString.Trim = "Branch" Then
                mCucat = "I"
                With lcMenu
                    .Add("&New$0")
                    .Add("&Save$2")
                    .Add("&Edit$1")
                    .Add("&Browse$5")
                    .Add("&Find$6")
                    .Add("Clear$4")
                    .Add("E&xit$8")
                End With

                moLDToolBar.LD_ToolBar(Me, brMainMenu, Me.Bar2, lcMenu)
                moLdcommFunc.LD_EnableChange(Me, True)
                For Each brItem As Object In Me.brMainMenu.Items

                    If brItem.name = "Save" Then
                        brItem.enabled = False
                    ElseIf brItem.name = "Browse" Then
                        brItem.enabled = False
                    Else
                        brItem.enabled = True
                    End If
                    ' Each item's tooltip hint is set to its name.
                    brItem.hint = brItem.name
                Next
                'Branch module code starts............................

                If Me.SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    Me.SplitContainerControl1.Panel2.Controls.Clear()
                End If

                Me.panelBranchUpload.Dock = DockStyle.Fill
                Me.SplitContainerControl1.Panel2.Controls.Add(panelBranchUpload)
                Me.tabCtrlUploadDoc.Visible = False

                Me.leoption.EditValue = "Punch"
                Me.leoption.Text = "Punch"

                ' Disables every CheckEdit placed directly in PanelControl2. Check boxes nested
                ' inside child containers are not reached by this loop.
                For Each lcControl As Object In PanelControl2.Controls
                    If TypeOf (lcControl) Is CheckEdit Then
                        lcControl.Enabled = False
                    End If
                Next

                ' The rejection remark label and box are hidden for branch users.
                Me.lblrejectremark.Visible = False
                Me.ctxtRejectionRemark.Visible = False
            Else
                ' Any other login gets category "U", no New item, editing disabled, and only Save
                ' disabled at start.
                mCucat = "U"
                With lcMenu
                    .Add("&Edit$1")
                    .Add("&Save$2")
                    .Add("&Browse$5")
                    .Add("&Find$6")
                    .Add("&clear$4")
                    .Add("E&xit$8")
                End With
                moLDToolBar.LD_ToolBar(Me, brMainMenu, Me.Bar2, lcMenu)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each lcitem As Object In Me.brMainMenu.Items
                    If lcitem.name = "Save" Then
                        lcitem.enabled = False
                    Else
                        lcitem.enabled = True
                    End If
                    lcitem.hint = lcitem.name
                Next
                ' The option is set to "Verified At H.O.", and the document tab control, not the
                ' branch panel, fills Panel2.
                Me.leoption.Text = "Verified At H.O."
                Me.leoption.EditValue = "Verified At H.O."
                If Me.SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    Me.SplitContainerControl1.Panel2.Controls.Clear()
                End If
                Me.tabCtrlUploadDoc.Dock = DockStyle.Fill
                Me.SplitContainerControl1.Panel2.Controls.Add(Me.tabCtrlUploadDoc)
                Me.panelBranchUpload.Visible = False
                ' changed data

                Me.cmdchangedata.Visible = True


            End If

            ' Every detail tab page starts hidden for both login types.
            Me.tbpageContactdetails.PageVisible = False
            Me.tbpageBankdetails.PageVisible = False
            Me.tbpageDpdetails.PageVisible = False
            Me.tbpageProxydetails.PageVisible = False
            Me.tbpageOtherdetails.PageVisible = False

            Me.tbpageNomineedetails.PageVisible = False
            Me.tabpageAddressdetails.PageVisible = False

            Me.tabpageClientdetails.PageVisible = False

            Me.tbpagesegmentdetails.PageVisible = False
            Me.tabpagecheckentry.PageVisible = False

            Me.tabpageUserDefined.PageVisible = False
            Me.tbpageOtherdetails2.PageVisible = False

        Catch ex As Exception
            Dim oerror As Object
            oerror = ex
            CatchOperations(oerror, Me)
            ex = oerror
        End Try

    End Sub


    ''' <summary>
    ''' Dispatches by item name. With Option Compare Text, "Clear" also matches a differently cased
    ''' name, and a name matching no branch is ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Edit" Then
                frmSubEdit()            ' to call Edit form
            ElseIf e.Item.Name = "New" Then
                frmsubNew()
            ElseIf e.Item.Name = "Save" Then
                frmSubSave()
            ElseIf e.Item.Name = "Browse" Then
                frmAdvSubBrowse()
            ElseIf e.Item.Name = "Find" Then
                frmSubFind()
            ElseIf e.Item.Name = "Clear" Then
                frmsubclear()
            ElseIf e.Item.Name = "Exit" Then
                frmSubExit()
            End If
        Catch ex As Exception
            Dim oerror As Object
            oerror = ex
            CatchOperations(oerror, Me)
            ex = oerror
        End Try

    End Sub

    ''' <summary>
    ''' A CurrentCommonClientNumber of -1 means no client is selected. Pass showMsg False to test
    ''' quietly without the message box. If an exception is caught, the function falls through and
    ''' returns False.
    ''' </summary>
    Private Function CheckClientSelected(Optional showMsg As Boolean = True) As Boolean
        Try
            If CurrentCommonClientNumber = -1 Then
                If showMsg Then ZensatroShowMessage("Select Client First To Proceed.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If
            Return True
        Catch ex As Exception
            Dim oerror As Object = ex
            CatchOperations(oerror, Me)
            ex = oerror
        End Try
    End Function

End Class
