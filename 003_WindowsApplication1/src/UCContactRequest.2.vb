' Fills two relation lookups from the database as the control is built, and enables contact-entry
' editors once the user picks matching items in a checked drop-down list. Both lookups run the
' same query for the current common client number. That query returns relations whose entity type
' is either the holder-1 entity code or 'B'. The two remaining handlers show tooltips for an
' invalid email value or a non-numeric keystroke. Option Compare Text makes the string Select Case
' in the close-up handler ignore case.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Entity.Request
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Common.CCMEnums
Imports CCMService.Entity.Core

Imports System.Windows.Forms

Imports LdSchil

Public Class UCContactRequest
    Inherits UCRequestModuleBase

    ''' <summary>
    ''' Working query text and result table shared by both loaders, which reset them before each
    ''' use.
    ''' </summary>
    Dim lcsql As String = ""
    Dim dtData1 As DataTable = Nothing


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()

    End Sub

    ''' <summary>
    ''' Runs from the constructor, so FrmDalvezoPCR.CurrentCommonClientNumber must already be set
    ''' when this control is created.
    ''' </summary>
    Private Sub OnInitialise()


        LoadMobRelation()
        LoadEmailRelation()

    End Sub
    Private Sub ctxtEmail_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs)
        ' NoAction stops the editor's own invalid-value handling, so the tooltip below is the only
        ' feedback.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
        moCcmTooltip.ShowToolTip(sender, "Enter Proper Email-Id.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
    End Sub
    Private Sub ntxtResNo_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' When ValidateNumber returns False, Handled is set so the keystroke never reaches the
        ' editor.
        If moCcmValidation.ValidateNumber(e, False, True) = False Then
            e.Handled = True
            moCcmTooltip.ShowToolTip(sender, "Only Numbers Allowed.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        End If
    End Sub
    Private Sub LoadMobRelation()
        lcsql = "" : dtData1 = Nothing
        ' The subquery takes the entity code of holder 1 for this client, so only relations for
        ' that entity type and the 'B' type are listed. The aliases must match DisplayMember and
        ' ValueMember below.
        lcsql = "select TRIM(NRELATIONNO) AS ""NRELATIONNO"" , TRIM(CRELATIONDESC) as ""MobRelation"" from  TBLCLMOBEMAILRELATION  WHERE centitytype in(( select CENTITYCODE from  TBLCCMKRACLDETAILS WHERE NCOMMONCLIENTNUMBER = " & FrmDalvezoPCR.CurrentCommonClientNumber & "   and nholder = 1),'B')"
        dtData1 = GetDataTable(lcsql)
        leMobileRelation.Properties.DataSource = dtData1
        leMobileRelation.Properties.DisplayMember = "MobRelation"
        leMobileRelation.Properties.ValueMember = "NRELATIONNO"
        dtData1.Dispose()
    End Sub
    Private Sub LoadEmailRelation()

        lcsql = "" : dtData1 = Nothing
        ' This query is the mobile query with a different display alias, so both lookups offer the
        ' same rows.
        lcsql = "select TRIM(NRELATIONNO) AS ""NRELATIONNO"" , TRIM(CRELATIONDESC) as ""EmailRelation"" from  TBLCLMOBEMAILRELATION  WHERE centitytype in(( select CENTITYCODE from  TBLCCMKRACLDETAILS WHERE NCOMMONCLIENTNUMBER = " & FrmDalvezoPCR.CurrentCommonClientNumber & "   and nholder = 1),'B')"
        dtData1 = GetDataTable(lcsql)
        leEmailRelation.Properties.DataSource = dtData1
        leEmailRelation.Properties.DisplayMember = "EmailRelation"
        leEmailRelation.Properties.ValueMember = "NRELATIONNO"
        dtData1.Dispose()

    End Sub

    Private Sub ctxtSubContactDetails_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ctxtSubContactDetails.ButtonClick
    End Sub

    Private Sub ctxtSubContactDetails_CloseUp(sender As Object, e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles ctxtSubContactDetails.CloseUp
        Dim lstrInput As String = ""
        Dim lstrIndicator As String = ""
        lstrInput = Convert.ToString(e.Value)
        ' The parts may keep the spaces around the separator, which is why each part is trimmed
        ' before it is compared.
        Dim lstrParts() As String = Split(lstrInput, ctxtSubContactDetails.Properties.SeparatorChar)
        ' This handler only ever enables editors. An editor enabled by an earlier selection stays
        ' enabled after its item is unchecked.
        For lnCount As Integer = 0 To ctxtSubContactDetails.Properties.Items.Count - 1
            lstrIndicator = ctxtSubContactDetails.Properties.Items.Item(lnCount).ToString
            ' Matching is by whole item and ignores case.
            If Array.Exists(lstrParts, Function(p) StrComp(Trim(p), lstrIndicator, CompareMethod.Text) = 0) Then
                ' For example, with a comma separator the value "STD Code, Mobile No." splits into
                ' "STD Code" and " Mobile No.". Both match once trimmed, so cTxtStdCode and
                ' ntxtMobNo are enabled.
                Select Case lstrIndicator
                    Case "STD Code"
                        Me.cTxtStdCode.Enabled = True
                    Case "Resi. No."
                        Me.ntxtResNo.Enabled = True
                    Case "Office No."
                        Me.ntxtOffNo.Enabled = True
                    Case "Fax No."
                        Me.ntxtFaxNo.Enabled = True
                    Case "Mobile No."
                        Me.ntxtMobNo.Enabled = True
                    Case "Mobile No. 1"
                        Me.ntxtMobNo1.Enabled = True
                    Case "Email Id"
                        Me.ctxtEmail.Enabled = True
                    Case "Email Id CC"
                        Me.ctxtEmailCC.Enabled = True
                    Case "Mobile Relation"
                        Me.leMobileRelation.Enabled = True
                    Case "Email Relation"
                        Me.leEmailRelation.Enabled = True
                    Case "No Mobile"
                        Me.chkMobile.Enabled = True
                    Case "No Email"
                        Me.chkEmail.Enabled = True
                End Select
            End If
        Next
    End Sub
End Class
