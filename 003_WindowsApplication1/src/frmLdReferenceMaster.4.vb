' Sets up a reference-master form when it loads and manages the director ID field according to the
' chosen designation. Loading wires the menu link, builds the city/country location helper, caps
' field lengths, maps the code/name controls and the code-existence lookup, and fills the display.
' The designation checks compare text against resource labels, and Option Compare Text makes them
' ignore letter case.
Option Compare Text

Imports CCMDPBase
Imports CCMService.Entity
Imports CCMService.Entity.Common

Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Dim oLocationTrio As LocationTrio

    Private Sub frmLdReferenceMaster_Load()
        mnuBarAutomate.mnuParentFrm = My.Forms.frmMnuBar.mnuLdRefMast
        ' The location helper must exist before SetMaxLength runs, because that method reaches its
        ' city and country editors.
        oLocationTrio = New LocationTrio(LayCtrlSubGroup, layitemCity, layitemCountry, Depository.LD)
        SetMaxLength()
        SetColumnProperties()
        FillDNFillDisplay()
    End Sub

    Private Sub SetColumnProperties()
        SetControlPropoerties()
        ColumnCount()
        LayCtrlSubGroup.StyleController = StyleController
        grVwFirmDetails.OuterGridFilter()
        SetDisplayNameField(Of LDReferenceMaster)(Me)
    End Sub
    Private Sub SetControlPropoerties()
        ' Points the base form's shared code, name and select-editor fields at this form's own
        ' controls.
        TxtCode = ctxtReferenceCode
        TxtName = ctxtReferenceName
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub ColumnCount()
        ' Column, table and display names for the code-existence lookup come from resources rather
        ' than literals.
        moCodeExistStruct.CodeColumnName = resCCM("col_ReferenceCode")
        moCodeExistStruct.TableName = resCCM("Tab_ReferenceCode")
        moCodeExistStruct.NameShown = resCCM("col_ReferenceName")
    End Sub
    Private Sub AddColumn()
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub
    Private Sub SetMaxLength()
        oLocationTrio.TxtEditCity.Properties.MaxLength = 15
        oLocationTrio.TxtEditCountry.Properties.MaxLength = 15
        ctxtFatherName.Properties.MaxLength = 15
        ctxttaxpayidno.Properties.MaxLength = 20
        ctxtNameAsPerPan.Properties.MaxLength = 135
    End Sub

    Private Sub SetDirectorIdVisibility()
        ' Shown only when the designation equals the father or director label, ignoring case, so
        ' "DIRECTOR" matches a "Director" label.
        lblDirectorId.Visibility = IIf(leDesignation.Text = resCCM("lblFather") Or leDesignation.Text = resCCM("lbl_Director"), DevExpress.XtraLayout.Utils.LayoutVisibility.Always, DevExpress.XtraLayout.Utils.LayoutVisibility.Never)
        layctrlItmDirectorId.Visibility = IIf(leDesignation.Text = resCCM("lblFather") Or leDesignation.Text = resCCM("lbl_Director"), DevExpress.XtraLayout.Utils.LayoutVisibility.Always, DevExpress.XtraLayout.Utils.LayoutVisibility.Never)
        ' The director ID text is cleared whenever this runs with the field hidden, so an entered
        ' or loaded value in a visible field is kept.
        If lblDirectorId.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never Then
            ctxtDirectorId.Text = String.Empty
        End If
    End Sub

    Private ReadOnly Property CheckDesignationType As Boolean
        Get
            ' Uses the same test as the visibility rule, so the field's visibility and this result
            ' agree.
            If leDesignation.Text = resCCM("lblFather") Or leDesignation.Text = resCCM("lbl_Director") Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    Private ReadOnly Property GetDirectorId() As String
        Get
            ' A hidden director ID never contributes its text; strDefaultNoValue is returned
            ' instead.
            If CheckDesignationType = True Then
                Return ctxtDirectorId.Text
            Else
                Return strDefaultNoValue
            End If
        End Get
    End Property


End Class
