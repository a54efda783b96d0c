' Sets up, one field at a time, the in-place editor that a CDSL nominee grid or a nominee guardian
' grid uses, and attaches it to that grid's column. The caller passes a field key and the name of
' a child form. The Select Case picks the field, and an inner If picks the nominee or the guardian
' side, so each call configures at most one repository item and one column. Text fields get casing
' and length limits, and flag fields get check-box value mappings. Lookup fields run a query
' through clsADOCon, encrypted first when the database type calls for it, and bind the rows as the
' editor's list. Option Compare Text makes every string test in this file ignore letter case,
' including the Select Case on the field key and the form-name checks.
Option Compare Text

Imports System.Web
Imports CCMService.Common
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports TORVEDOR.A
Imports TORVEDOR.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' objectName is compared with each W32CDSLNominee key's Value, and MDIChildrenClass with the
    ''' Name of the two nominee child forms. A key that matches no Case, or a form name that matches
    ''' neither branch, leaves every editor and column unchanged. The method returns nothing and
    ''' only sets properties on form fields and on the grids held by loUsrCDSLDetails. Calling it
    ''' again for the same key reapplies the same settings, and for a lookup key it also runs the
    ''' query again.
    ''' </summary>
    Private Sub SetCDSLNomineGuardDescription(objectName As String, MDIChildrenClass As String)

        ' lsSQL is never filled here; it is handed to GetDataTable as its fifth argument in every
        ' lookup case, still holding String.Empty.
        Dim lsSQL As String = String.Empty
        Dim lsEncSql As String = String.Empty
        ' Holds the result of whichever lookup query runs. For text and flag keys this new, empty
        ' table is never filled or disposed by the method.
        Dim ldt As New DataTable

        ' lsEncSql starts empty. The Country, Relationship and Residential cases therefore build
        ' their query with += onto an empty string, which amounts to a plain assignment. Only one
        ' Case runs per call, so no earlier query text can be carried into a later one.
        lsEncSql = ""
        ' Under Option Compare Text this Select Case matches keys without regard to case. For
        ' example, "name" and "NAME" would pick the same branch. The first Case whose Value
        ' matches wins.
        Select Case objectName

            ' Correspondence flag, shown as a check box. Ticking stores W32.Y. Unticking stores
            ' W32.N, and so does the grayed state. NullStyle Unchecked draws a null cell as
            ' unticked, so this editor only ever writes Y or N back to the column.
            Case W32.W32CDSLNominee.Correpondenceflag.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    ' AutoHeight False stops the editor from sizing the cell height itself, which
                    ' leaves row height to the grid.
                    Me.repoleCDSlnomCORRFLAG.AutoHeight = False
                    Me.repoleCDSlnomCORRFLAG.NullStyle = StyleIndeterminate.Unchecked
                    Me.repoleCDSlnomCORRFLAG.ValueChecked = W32.Y
                    Me.repoleCDSlnomCORRFLAG.ValueGrayed = W32.N
                    Me.repoleCDSlnomCORRFLAG.ValueUnchecked = W32.N
                    ' The item takes the key's Name. On the guardian side the same pattern uses
                    ' the GNM-prefixed key names.
                    Me.repoleCDSlnomCORRFLAG.Name = W32.W32CDSLNominee.Correpondenceflag.Name

                    ' The column is found through the key's Column value. That column must already
                    ' exist in grvwcdslnominee; the CType then assigns this repository item as its
                    ' in-cell editor.
                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Correpondenceflag.Column), GridColumn).ColumnEdit = Me.repoleCDSlnomCORRFLAG
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    ' Guardian branch: the same Y/N mapping as the nominee branch, applied to the
                    ' guardian repository item and attached to grvwcdslnmguardian.
                    Me.repolecdslnomguarCORRFLAG.AutoHeight = False
                    Me.repolecdslnomguarCORRFLAG.NullStyle = StyleIndeterminate.Unchecked
                    Me.repolecdslnomguarCORRFLAG.ValueChecked = W32.Y
                    Me.repolecdslnomguarCORRFLAG.ValueGrayed = W32.N
                    Me.repolecdslnomguarCORRFLAG.ValueUnchecked = W32.N
                    Me.repolecdslnomguarCORRFLAG.Name = W32.W32CDSLNominee.GNMCorpondtflag.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.Correpondenceflag.Column), GridColumn).ColumnEdit = Me.repolecdslnomguarCORRFLAG
                End If
            ' Permanent-address flag, with the same Y/N check-box mapping as the correspondence
            ' flag. The Case is keyed on PERMADDRFLAG, while the item name and the nominee column
            ' come from PermFlag.
            Case W32.W32CDSLNominee.PERMADDRFLAG.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repoleCDSLnomPERMFLAG.AutoHeight = False
                    Me.repoleCDSLnomPERMFLAG.NullStyle = StyleIndeterminate.Unchecked
                    Me.repoleCDSLnomPERMFLAG.ValueChecked = W32.Y
                    Me.repoleCDSLnomPERMFLAG.ValueGrayed = W32.N
                    Me.repoleCDSLnomPERMFLAG.ValueUnchecked = W32.N
                    Me.repoleCDSLnomPERMFLAG.Name = W32.W32CDSLNominee.PermFlag.Name

                    ' Attaches the permanent flag editor to the nominee grid column named by
                    ' PermFlag.Column.
                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.PermFlag.Column), GridColumn).ColumnEdit = Me.repoleCDSLnomPERMFLAG
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolecdslnomguarPERMFLAG.AutoHeight = False
                    Me.repolecdslnomguarPERMFLAG.NullStyle = StyleIndeterminate.Unchecked
                    Me.repolecdslnomguarPERMFLAG.ValueChecked = W32.Y
                    Me.repolecdslnomguarPERMFLAG.ValueGrayed = W32.N
                    Me.repolecdslnomguarPERMFLAG.ValueUnchecked = W32.N
                    Me.repolecdslnomguarPERMFLAG.Name = W32.W32CDSLNominee.GNMPermflag.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.PermFlag.Column), GridColumn).ColumnEdit = Me.repolecdslnomguarPERMFLAG
                End If
            ' Name field: typed letters are forced to upper case, and input is capped at 100
            ' characters. Tag carries FieldLength100 alongside that cap.
            Case W32.W32CDSLNominee.Name.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomfname.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomfname.MaxLength = 100
                    Me.repolenomfname.Tag = FieldLength100
                    Me.repolenomfname.Name = W32.W32CDSLNominee.Name.Name

                    ' From here on, each text case ends the same way: it looks up the grid column
                    ' by the key's Column and assigns the item as ColumnEdit.
                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Name.Column), GridColumn).ColumnEdit = Me.repolenomfname
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarfname.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarfname.MaxLength = 100
                    Me.repolenomguarfname.Tag = FieldLength100
                    Me.repolenomguarfname.Name = W32.W32CDSLNominee.GNMName.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMName.Column), GridColumn).ColumnEdit = Me.repolenomguarfname
                End If

            ' Middle name: input is capped at 30 characters while Tag carries FieldLength100. The
            ' two are set independently, so changing MaxLength does not change the Tag value, or
            ' the other way round.
            Case W32.W32CDSLNominee.MidName.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenommname.CharacterCasing = CharacterCasing.Upper
                    Me.repolenommname.MaxLength = 30
                    Me.repolenommname.Tag = FieldLength100
                    Me.repolenommname.Name = W32.W32CDSLNominee.MidName.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.MidName.Column), GridColumn).ColumnEdit = Me.repolenommname
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    ' The guardian middle-name item gets the same 30-character cap and Tag as the
                    ' nominee one.
                    Me.repolenomguarmname.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarmname.MaxLength = 30
                    Me.repolenomguarmname.Tag = FieldLength100
                    Me.repolenomguarmname.Name = W32.W32CDSLNominee.GNMMidName.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMMidName.Column), GridColumn).ColumnEdit = Me.repolenomguarmname
                End If

            ' Surname uses the same limits as middle name: 30 characters typed, with
            ' FieldLength100 in Tag.
            Case W32.W32CDSLNominee.SurName.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomlname.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomlname.MaxLength = 30
                    Me.repolenomlname.Tag = FieldLength100
                    Me.repolenomlname.Name = W32.W32CDSLNominee.SurName.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.SurName.Column), GridColumn).ColumnEdit = Me.repolenomlname
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarlname.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarlname.MaxLength = 30
                    Me.repolenomguarlname.Tag = FieldLength100
                    Me.repolenomguarlname.Name = W32.W32CDSLNominee.GNMSurName.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMSurName.Column), GridColumn).ColumnEdit = Me.repolenomguarlname
                End If

            ' First of three address lines. Each line caps input at 55 characters and carries
            ' FieldLength60 in Tag, on both the nominee and the guardian side.
            Case W32.W32CDSLNominee.Line1.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomadd1.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomadd1.MaxLength = 55
                    Me.repolenomadd1.Tag = FieldLength60
                    Me.repolenomadd1.Name = W32.W32CDSLNominee.Line1.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Line1.Column), GridColumn).ColumnEdit = Me.repolenomadd1
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguaradd1.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguaradd1.MaxLength = 55
                    Me.repolenomguaradd1.Tag = FieldLength60
                    Me.repolenomguaradd1.Name = W32.W32CDSLNominee.GNMLine1.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMLine1.Column), GridColumn).ColumnEdit = Me.repolenomguaradd1
                End If

            ' Second address line, configured exactly like the first: upper case, 55 characters,
            ' FieldLength60 Tag.
            Case W32.W32CDSLNominee.Line2.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomadd2.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomadd2.MaxLength = 55
                    Me.repolenomadd2.Tag = FieldLength60
                    Me.repolenomadd2.Name = W32.W32CDSLNominee.Line2.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Line2.Column), GridColumn).ColumnEdit = Me.repolenomadd2
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguaradd2.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguaradd2.MaxLength = 55
                    Me.repolenomguaradd2.Tag = FieldLength60
                    Me.repolenomguaradd2.Name = W32.W32CDSLNominee.GNMLine2.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMLine2.Column), GridColumn).ColumnEdit = Me.repolenomguaradd2
                End If

            ' Third address line, again upper case with a 55-character cap and a FieldLength60
            ' Tag.
            Case W32.W32CDSLNominee.Line3.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomadd3.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomadd3.MaxLength = 55
                    Me.repolenomadd3.Tag = FieldLength60
                    Me.repolenomadd3.Name = W32.W32CDSLNominee.Line3.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Line3.Column), GridColumn).ColumnEdit = Me.repolenomadd3
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguaradd3.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguaradd3.MaxLength = 55
                    Me.repolenomguaradd3.Tag = FieldLength60
                    Me.repolenomguaradd3.Name = W32.W32CDSLNominee.GNMLine3.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMLine3.Column), GridColumn).ColumnEdit = Me.repolenomguaradd3
                End If

            ' PAN field. The item is cast to RepositoryItemTextEdit to reach casing, length and
            ' Mask. MaxLength 10 equals the mask's element counts, 5 + 4 + 1 = 10.
            Case W32.W32CDSLNominee.Panno.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    CType(Me.repolenomPan, RepositoryItemTextEdit).CharacterCasing = CharacterCasing.Upper
                    CType(Me.repolenomPan, RepositoryItemTextEdit).MaxLength = 10
                    Me.repolenomPan.Tag = FieldLength10
                    ' A RegEx mask type makes the editor read EditMask as a regular-expression
                    ' pattern.
                    CType(Me.repolenomPan, RepositoryItemTextEdit).Mask.MaskType = MaskType.RegEx
                    ' Buttons(0) requires the item to have at least one button. Its Kind is set to
                    ' Left.
                    Me.repolenomPan.Buttons(0).Kind = ButtonPredefines.Left
                    ' UseMaskAsDisplayFormat makes cells that are not being edited show their
                    ' values through the same mask.
                    CType(Me.repolenomPan, RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = True
                    CType(Me.repolenomPan, RepositoryItemTextEdit).Mask.EditMask = "a{5}[0-9]{4}a{1}"

                    Me.repolenomPan.Name = W32.W32CDSLNominee.Panno.Name

                    ' Attaches the masked PAN editor to the nominee grid column.
                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Panno.Column), GridColumn).ColumnEdit = Me.repolenomPan
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    ' The guardian PAN item repeats the nominee settings: upper case, 10
                    ' characters, the same RegEx mask and the first button set to Left.
                    CType(Me.repolenomguarPan, RepositoryItemTextEdit).CharacterCasing = CharacterCasing.Upper
                    CType(Me.repolenomguarPan, RepositoryItemTextEdit).MaxLength = 10
                    Me.repolenomguarPan.Tag = FieldLength10
                    CType(Me.repolenomguarPan, RepositoryItemTextEdit).Mask.MaskType = MaskType.RegEx
                    Me.repolenomguarPan.Buttons(0).Kind = ButtonPredefines.Left
                    CType(Me.repolenomguarPan, RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = True
                    CType(Me.repolenomguarPan, RepositoryItemTextEdit).Mask.EditMask = "a{5}[0-9]{4}a{1}"

                    Me.repolenomguarPan.Name = W32.W32CDSLNominee.GNMPanno.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMPanno.Column), GridColumn).ColumnEdit = Me.repolenomguarPan
                End If

            ' Email is the one text field forced to lower case. Input is capped at 50 characters,
            ' and Tag carries FieldLength50.
            Case W32.W32CDSLNominee.Email.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomEmail.CharacterCasing = CharacterCasing.Lower
                    Me.repolenomEmail.MaxLength = 50
                    Me.repolenomEmail.Tag = FieldLength50
                    Me.repolenomEmail.Name = W32.W32CDSLNominee.Email.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Email.Column), GridColumn).ColumnEdit = Me.repolenomEmail
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    ' Guardian email uses the same lower-case, 50-character settings.
                    Me.repolenomguarEmail.CharacterCasing = CharacterCasing.Lower
                    Me.repolenomguarEmail.MaxLength = 50
                    Me.repolenomguarEmail.Tag = FieldLength50
                    Me.repolenomguarEmail.Name = W32.W32CDSLNominee.GNMEmail.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMEmail.Column), GridColumn).ColumnEdit = Me.repolenomguarEmail
                End If

            ' Date of birth has only a nominee branch. With the guardian form name this Case runs
            ' but changes nothing.
            Case W32.W32CDSLNominee.DOB.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    ' Upper casing applies to any letters typed into the date, such as a month
                    ' abbreviation if DD_MMM_YYYY contains one.
                    CType(Me.repolenomdob, RepositoryItemTextEdit).CharacterCasing = CharacterCasing.Upper
                    ' Display format, edit format and EditMask all use DD_MMM_YYYY, so a date
                    ' looks the same whether the cell is being edited or not.
                    Me.repolenomdob.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    Me.repolenomdob.DisplayFormat.FormatString = DD_MMM_YYYY
                    Me.repolenomdob.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    Me.repolenomdob.EditFormat.FormatString = DD_MMM_YYYY
                    Me.repolenomdob.EditMask = DD_MMM_YYYY
                    Me.repolenomdob.Name = W32.W32CDSLNominee.DOB.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.DOB.Column), GridColumn).ColumnEdit = Me.repolenomdob
                End If

            ' Setup date follows the date-of-birth pattern and is nominee only. VB identifiers
            ' ignore case, so SETUPDATE here and SetupDate below name the same key member.
            Case W32.W32CDSLNominee.SETUPDATE.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    CType(Me.repolenomsetupdate, RepositoryItemTextEdit).CharacterCasing = CharacterCasing.Upper
                    Me.repolenomsetupdate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    Me.repolenomsetupdate.DisplayFormat.FormatString = DD_MMM_YYYY
                    Me.repolenomsetupdate.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    Me.repolenomsetupdate.EditFormat.FormatString = DD_MMM_YYYY
                    Me.repolenomsetupdate.EditMask = DD_MMM_YYYY
                    Me.repolenomsetupdate.Name = W32.W32CDSLNominee.SetupDate.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.SetupDate.Column), GridColumn).ColumnEdit = Me.repolenomsetupdate
                End If

            ' Phone: input is capped at 17 characters while Tag carries FieldLength15. Both values
            ' are set as given on each side.
            Case W32.W32CDSLNominee.phone.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomPhone.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomPhone.MaxLength = 17
                    Me.repolenomPhone.Tag = FieldLength15
                    Me.repolenomPhone.Name = W32.W32CDSLNominee.phone.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.phone.Column), GridColumn).ColumnEdit = Me.repolenomPhone
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarPhone.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarPhone.MaxLength = 17
                    Me.repolenomguarPhone.Tag = FieldLength15
                    Me.repolenomguarPhone.Name = W32.W32CDSLNominee.GNMPhone.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMPhone.Column), GridColumn).ColumnEdit = Me.repolenomguarPhone
                End If

            ' UID: upper case with a 12-character cap, matched by FieldLength12 in Tag.
            Case W32.W32CDSLNominee.UID.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomUID.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomUID.MaxLength = 12
                    Me.repolenomUID.Tag = FieldLength12
                    Me.repolenomUID.Name = W32.W32CDSLNominee.UID.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.UID.Column), GridColumn).ColumnEdit = Me.repolenomUID
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarUID.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarUID.MaxLength = 12
                    Me.repolenomguarUID.Tag = FieldLength12
                    Me.repolenomguarUID.Name = W32.W32CDSLNominee.GNMUID.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMUID.Column), GridColumn).ColumnEdit = Me.repolenomguarUID
                End If

            ' Share field: input is capped at 100 characters with FieldLength15 in Tag, on both
            ' sides.
            Case W32.W32CDSLNominee.PerShare.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomPerShare.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomPerShare.MaxLength = 100
                    Me.repolenomPerShare.Tag = FieldLength15
                    Me.repolenomPerShare.Name = W32.W32CDSLNominee.PerShare.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.PerShare.Column), GridColumn).ColumnEdit = Me.repolenomPerShare
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarPerShare.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarPerShare.MaxLength = 100
                    Me.repolenomguarPerShare.Tag = FieldLength15
                    Me.repolenomguarPerShare.Name = W32.W32CDSLNominee.GNMPerShare.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMPerShare.Column), GridColumn).ColumnEdit = Me.repolenomguarPerShare
                End If

            ' The nominee branch of this Case is keyed and named by GNMReason. The guardian branch
            ' names its item and finds its column through GNMGNMReason. Input is capped at 6
            ' characters on both sides.
            Case W32.W32CDSLNominee.GNMReason.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomReason.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomReason.MaxLength = 6
                    Me.repolenomReason.Tag = FieldLength100
                    Me.repolenomReason.Name = W32.W32CDSLNominee.GNMReason.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.GNMReason.Column), GridColumn).ColumnEdit = Me.repolenomReason
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarReason.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarReason.MaxLength = 6
                    Me.repolenomguarReason.Tag = FieldLength100
                    Me.repolenomguarReason.Name = W32.W32CDSLNominee.GNMGNMReason.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMGNMReason.Column), GridColumn).ColumnEdit = Me.repolenomguarReason
                End If

            ' Driving licence: nominee only, with a 20-character cap and FieldLength15 in Tag.
            Case W32.W32CDSLNominee.DrivingLic.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repoleNomDrivingLic.CharacterCasing = CharacterCasing.Upper
                    Me.repoleNomDrivingLic.MaxLength = 20
                    Me.repoleNomDrivingLic.Tag = FieldLength15
                    Me.repoleNomDrivingLic.Name = W32.W32CDSLNominee.DrivingLic.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.DrivingLic.Column), GridColumn).ColumnEdit = Me.repoleNomDrivingLic
                End If

            ' Passport: nominee only, configured the same way as the driving licence field.
            Case W32.W32CDSLNominee.Passport.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repoleNomPassportOCI.CharacterCasing = CharacterCasing.Upper
                    Me.repoleNomPassportOCI.MaxLength = 20
                    Me.repoleNomPassportOCI.Tag = FieldLength15
                    Me.repoleNomPassportOCI.Name = W32.W32CDSLNominee.Passport.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Passport.Column), GridColumn).ColumnEdit = Me.repoleNomPassportOCI
                End If

            ' Relation as free text: nominee only, capped at 16 characters. Separate from the
            ' Relationship lookup further down.
            Case W32.W32CDSLNominee.Relation.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomRelid.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomRelid.MaxLength = 16
                    Me.repolenomRelid.Tag = FieldLength100
                    Me.repolenomRelid.Name = W32.W32CDSLNominee.Relation.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Relation.Column), GridColumn).ColumnEdit = Me.repolenomRelid
                End If

            ' ISD field: upper case, 100 characters, FieldLength100 Tag, on both sides.
            Case W32.W32CDSLNominee.NomISD.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomISD.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomISD.MaxLength = 100
                    Me.repolenomISD.Tag = FieldLength100
                    Me.repolenomISD.Name = W32.W32CDSLNominee.NomISD.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.NomISD.Column), GridColumn).ColumnEdit = Me.repolenomISD
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarISD.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarISD.MaxLength = 100
                    Me.repolenomguarISD.Tag = FieldLength100
                    Me.repolenomguarISD.Name = W32.W32CDSLNominee.GNMISD.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMISD.Column), GridColumn).ColumnEdit = Me.repolenomguarISD
                End If

            ' UID verification check box. Ticking stores W32.UIDVERIFIED. Unticking stores
            ' W32.Blank, and so does the grayed state, while a null cell draws as unticked. The
            ' column therefore only receives one of those two values from this editor.
            Case W32.W32CDSLNominee.UIDVERIFICATION.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomuidverification.AutoHeight = False
                    Me.repolenomuidverification.NullStyle = StyleIndeterminate.Unchecked
                    Me.repolenomuidverification.ValueChecked = W32.UIDVERIFIED
                    Me.repolenomuidverification.ValueGrayed = W32.Blank
                    Me.repolenomuidverification.ValueUnchecked = W32.Blank
                    Me.repolenomuidverification.Name = W32.W32CDSLNominee.UIDVERIFICATION.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.UIDVERIFICATION.Column), GridColumn).ColumnEdit = Me.repolenomuidverification
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    ' The guardian verification item gets the same value mapping under the GNM key
                    ' name.
                    Me.repolenomguaruidverification.AutoHeight = False
                    Me.repolenomguaruidverification.NullStyle = StyleIndeterminate.Unchecked
                    Me.repolenomguaruidverification.ValueChecked = W32.UIDVERIFIED
                    Me.repolenomguaruidverification.ValueGrayed = W32.Blank
                    Me.repolenomguaruidverification.ValueUnchecked = W32.Blank
                    Me.repolenomguaruidverification.Name = W32.W32CDSLNominee.GNMUIDVERIFICATION.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMUIDVERIFICATION.Column), GridColumn).ColumnEdit = Me.repolenomguaruidverification
                End If

            ' Fax: 15 characters with a matching FieldLength15 Tag, on both sides.
            Case W32.W32CDSLNominee.FAX.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomFax.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomFax.MaxLength = 15
                    Me.repolenomFax.Tag = FieldLength15
                    Me.repolenomFax.Name = W32.W32CDSLNominee.FAX.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.FAX.Column), GridColumn).ColumnEdit = Me.repolenomFax
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarFax.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarFax.MaxLength = 15
                    Me.repolenomguarFax.Tag = FieldLength15
                    Me.repolenomguarFax.Name = W32.W32CDSLNominee.GNMFax.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMFax.Column), GridColumn).ColumnEdit = Me.repolenomguarFax
                End If

            ' Country is the first case that reads from the database. Casing is set on the
            ' matching item first. The item is bound and attached only if the query below returns
            ' rows.
            Case W32.W32CDSLNominee.Country.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    CType(Me.repolenomcountry, RepositoryItemTextEdit).CharacterCasing = CharacterCasing.Upper
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    CType(Me.repolenomguarcountry, RepositoryItemTextEdit).CharacterCasing = CharacterCasing.Upper
                End If

                ' Builds a two-column query, description and company code, from the country view.
                ' The padding spaces inside the string do not change the SQL.
                lsEncSql += " Select " & W32.W32Country.DESCText.Value & "      ," & W32.W32Country.COMPCODE.Value
                lsEncSql += " From " & V.tccountry.WVIEWNAME
                ' Encrypted database type only: the query gets a separator and a random suffix, is
                ' logged in plain form, is encrypted with the literal key, and is logged again.
                ' ModGlobal.RandomKey is shared state, so each query in this method overwrites the
                ' value the previous one left there.
                If ModGlobal.DBType = W32.DBTYPEENCRYPT Then
                    ' CStr(Rnd()) turns a Single in the range 0 up to but not including 1 into
                    ' text, for example "0.7055475", which is then appended after RANDOMSEPARATOR.
                    ModGlobal.RandomKey = CStr(Rnd())
                    lsEncSql = lsEncSql & W32.RANDOMSEPARATOR & ModGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, W32.LOGSQL & lsEncSql)
                    lsEncSql = CommonCryptoEngine.EncryptSql(lsEncSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, W32.LOGENCSQL & lsEncSql)
                End If
                ' Passes the query text (encrypted or not), the service URL twice, the first
                ' connection detail, lsSQL and the database type. ConnectionDetails must hold at
                ' least one element.
                ldt = clsADOCon.GetDataTable(lsEncSql, ModGlobal.ServiceURL, ModGlobal.ServiceURL, ModGlobal.ConnectionDetails(0), lsSQL, ModGlobal.DBType)

                ' If no table comes back, or it has no rows, the item stays unbound and the column
                ' keeps whatever ColumnEdit it had before.
                If ldt IsNot Nothing Then
                    If ldt.Rows.Count > 0 Then
                        If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                            ' DataSource is cleared before being set to the table's DefaultView,
                            ' so the item always rebinds to the new rows. DisplayMember and
                            ' ValueMember are both the description, so the cell stores the country
                            ' description text and never COMPCODE. For example, picking a row
                            ' stores that row's description.
                            With Me.repolenomcountry
                                .CharacterCasing = CharacterCasing.Upper
                                .AccessibleName = W32.W32Country.FULLCODE_DESC.Value
                                .DataSource = Nothing
                                .DataSource = ldt.DefaultView
                                .DisplayMember = W32.W32Country.DESCText.Value
                                .ValueMember = W32.W32Country.DESCText.Value
                                .AutoHeight = False
                                .AutoComplete = True
                                ' ImmediatePopup opens the list as soon as the user starts typing,
                                ' and AutoComplete fills in from matching list entries.
                                .ImmediatePopup = True
                                ' Space closes the popup. HideTextEditor removes the free-typing
                                ' box, so a value can only come from the list. NullText "" shows
                                ' empty cells as blank.
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' The nominee column is looked up through W32Country.DESCText.Column,
                            ' a country key, not a W32CDSLNominee key.
                            CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32Country.DESCText.Column), GridColumn).ColumnEdit = Me.repolenomcountry
                        ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                            ' The guardian country item gets the same binding, but its
                            ' AccessibleName comes from GNMCountry.Name instead of FULLCODE_DESC.
                            With Me.repolenomguarcountry
                                .CharacterCasing = CharacterCasing.Upper
                                .AccessibleName = W32.W32CDSLNominee.GNMCountry.Name
                                .DataSource = Nothing
                                .DataSource = ldt.DefaultView
                                .DisplayMember = W32.W32Country.DESCText.Value
                                .ValueMember = W32.W32Country.DESCText.Value
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' The guardian column is found through GNMCountry.Column. The
                            ' GNMCountry Case further down attaches the same item to this same
                            ' column.
                            CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMCountry.Column), GridColumn).ColumnEdit = Me.repolenomguarcountry
                        End If
                    End If
                    ' Runs whenever a table came back, whether or not it had rows, and after any
                    ' binding to its DefaultView.
                    ldt.Dispose()
                End If

            ' Pin code: 6 characters with FIELDCOMPCODE in Tag. AccessibleName and Name both take
            ' the key's Name.
            Case W32.W32CDSLNominee.PinCode.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomPin.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomPin.AccessibleName = W32.W32CDSLNominee.PinCode.Name
                    Me.repolenomPin.MaxLength = 6
                    Me.repolenomPin.Tag = FIELDCOMPCODE
                    Me.repolenomPin.Name = W32.W32CDSLNominee.PinCode.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.PinCode.Column), GridColumn).ColumnEdit = Me.repolenomPin
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarPin.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarPin.AccessibleName = W32.W32CDSLNominee.GNMPinCode.Name
                    Me.repolenomguarPin.MaxLength = 6
                    Me.repolenomguarPin.Tag = FIELDCOMPCODE
                    Me.repolenomguarPin.Name = W32.W32CDSLNominee.GNMPinCode.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMPinCode.Column), GridColumn).ColumnEdit = Me.repolenomguarPin
                End If

            ' State: upper case with a 10-character cap. This is the only text field in this
            ' method that sets no Tag.
            Case W32.W32CDSLNominee.State.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomState.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomState.MaxLength = 10
                    Me.repolenomState.Name = W32.W32CDSLNominee.State.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.State.Column), GridColumn).ColumnEdit = Me.repolenomState
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarState.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarState.MaxLength = 10
                    Me.repolenomguarState.Name = W32.W32CDSLNominee.GNMState.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMState.Column), GridColumn).ColumnEdit = Me.repolenomguarState
                End If

            ' City: input is capped at 25 characters while Tag carries FieldLength30.
            Case W32.W32CDSLNominee.City.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolenomCity.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomCity.MaxLength = 25
                    Me.repolenomCity.Tag = FieldLength30
                    Me.repolenomCity.Name = W32.W32CDSLNominee.City.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.City.Column), GridColumn).ColumnEdit = Me.repolenomCity
                ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                    Me.repolenomguarCity.CharacterCasing = CharacterCasing.Upper
                    Me.repolenomguarCity.MaxLength = 25
                    Me.repolenomguarCity.Tag = FieldLength30
                    Me.repolenomguarCity.Name = W32.W32CDSLNominee.GNMCity.Name

                    CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMCity.Column), GridColumn).ColumnEdit = Me.repolenomguarCity
                End If

            ' Status lookup. The query is assigned with = instead of built onto the empty string.
            ' Three columns are fetched, but only CODEDELIVERIMAP and DESCTEXT are used in the
            ' binding below.
            Case W32.W32CDSLNominee.Status.Value
                lsEncSql = " Select " & W32.CdslNomineeStatus.CODEDELIVERIMAP.Value
                lsEncSql += " ," & W32.CdslNomineeStatus.DESCTEXT.Value
                lsEncSql += " ," & W32.CdslNomineeStatus.FULLCODE_DESC.Value
                lsEncSql += " From " & V.tccdslnomineestatus.WVIEWNAME
                ' The same encrypt-and-log sequence as the Country case, overwriting
                ' ModGlobal.RandomKey again.
                If ModGlobal.DBType = W32.DBTYPEENCRYPT Then
                    ModGlobal.RandomKey = CStr(Rnd())
                    lsEncSql = lsEncSql & W32.RANDOMSEPARATOR & ModGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, W32.LOGSQL & lsEncSql)
                    lsEncSql = CommonCryptoEngine.EncryptSql(lsEncSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, W32.LOGENCSQL & lsEncSql)
                End If
                ldt = clsADOCon.GetDataTable(lsEncSql, ModGlobal.ServiceURL, ModGlobal.ServiceURL, ModGlobal.ConnectionDetails(0), lsSQL, ModGlobal.DBType)
                If ldt IsNot Nothing Then
                    If ldt.Rows.Count > 0 Then
                        ' The nominee status list shows DESCTEXT but stores CODEDELIVERIMAP. For
                        ' example, choosing a row displays its description while the grid cell
                        ' holds its code.
                        If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                            With Me.repolenomstatus
                                .DataSource = Nothing
                                .DataSource = ldt.DefaultView
                                .DisplayMember = W32.CdslNomineeStatus.DESCTEXT.Value
                                .ValueMember = W32.CdslNomineeStatus.CODEDELIVERIMAP.Value
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' Attached only when rows came back; with an empty result the nominee
                            ' status column keeps its earlier editor.
                            CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Status.Column), GridColumn).ColumnEdit = Me.repolenomstatus
                        ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                            ' Guardian status: the same binding, attached through
                            ' GNMStatus.Column. The GNMStatus Case below sets this same item in
                            ' the same way.
                            With Me.repolenomguarstatus
                                .DataSource = Nothing
                                .DataSource = ldt.DefaultView
                                .DisplayMember = W32.CdslNomineeStatus.DESCTEXT.Value
                                .ValueMember = W32.CdslNomineeStatus.CODEDELIVERIMAP.Value
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMStatus.Column), GridColumn).ColumnEdit = Me.repolenomguarstatus
                        End If
                    End If
                    ' The table is disposed whether or not rows were bound.
                    ldt.Dispose()
                End If

            ' Minor flag: there is no form-name check here, so any MDIChildrenClass value, even an
            ' unrelated one, configures the nominee grid. The mapping is W32.Y when ticked and
            ' W32.N otherwise, and a null cell draws unticked.
            Case W32.W32CDSLNominee.Minor.Value
                Me.repolenomminor.AutoHeight = False
                Me.repolenomminor.NullStyle = StyleIndeterminate.Unchecked
                Me.repolenomminor.ValueChecked = W32.Y
                Me.repolenomminor.ValueGrayed = W32.N
                Me.repolenomminor.ValueUnchecked = W32.N
                Me.repolenomminor.Name = W32.W32CDSLNominee.Minor.Name

                CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Minor.Column), GridColumn).ColumnEdit = Me.repolenomminor

            ' LINCAPIND check box, nominee only. Ticking stores W32.N1. Unticking stores
            ' W32.CDSLLINCAP, and so does the grayed state. The stored values therefore differ
            ' from the Y/N flags above.
            Case W32.W32CDSLNominee.LINCAPIND.Value
                If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                    Me.repolecdslincapind.AutoHeight = False
                    Me.repolecdslincapind.NullStyle = StyleIndeterminate.Unchecked
                    Me.repolecdslincapind.ValueChecked = W32.N1
                    Me.repolecdslincapind.ValueGrayed = W32.CDSLLINCAP
                    Me.repolecdslincapind.ValueUnchecked = W32.CDSLLINCAP
                    Me.repolecdslincapind.Name = W32.W32CDSLNominee.LINCAPIND.Name

                    CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.LINCAPIND.Column), GridColumn).ColumnEdit = Me.repolecdslincapind
                End If

            ' Relationship lookup: code, description and full code-description, ordered by
            ' W32.Fld_SLNO. The bound list keeps the order in which the rows come back.
            Case W32.W32CDSLNominee.Relationship.Value
                lsEncSql += " Select " & tcRelationship.CODE.Value & "      ," & tcRelationship.DESCR.Value & "      ," & tcRelationship.FULLCODE_DESC.Value & " From " & tcRelationship.table.Name & " Order By " & W32.Fld_SLNO
                ' The same encrypt-and-log sequence as the other lookups; it runs only for the
                ' encrypted database type.
                If ModGlobal.DBType = W32.DBTYPEENCRYPT Then
                    ModGlobal.RandomKey = CStr(Rnd())
                    lsEncSql = lsEncSql & W32.RANDOMSEPARATOR & ModGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, W32.LOGSQL & lsEncSql)
                    lsEncSql = CommonCryptoEngine.EncryptSql(lsEncSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, W32.LOGENCSQL & lsEncSql)
                End If
                ldt = clsADOCon.GetDataTable(lsEncSql, ModGlobal.ServiceURL, ModGlobal.ServiceURL, ModGlobal.ConnectionDetails(0), lsSQL, ModGlobal.DBType)

                If ldt IsNot Nothing Then
                    If ldt.Rows.Count > 0 Then
                        ' The nominee relationship list shows DESCR and stores CODE. The
                        ' FULLCODE_DESC column is fetched but not used by the binding.
                        If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                            'Nominee
                            With Me.repolenomrelationship
                                .DataSource = Nothing
                                .DataSource = ldt.DefaultView
                                .DisplayMember = tcRelationship.DESCR.Value
                                .ValueMember = tcRelationship.CODE.Value
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' Attaches the relationship lookup to the nominee column found by
                            ' Relationship.Column.
                            CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.Relationship.Column), GridColumn).ColumnEdit = Me.repolenomrelationship
                        ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                            'Nominee Guardian
                            With Me.repolenomguarrelationship
                                .DataSource = Nothing
                                .DataSource = ldt.DefaultView
                                .DisplayMember = tcRelationship.DESCR.Value
                                .ValueMember = tcRelationship.CODE.Value
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' The guardian item is attached through GNMRelationship.Column. The
                            ' GNMRelationship Case below binds the same item to this same column.
                            CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMRelationship.Column), GridColumn).ColumnEdit = Me.repolenomguarrelationship
                        End If
                    End If
                    ' The table is disposed after binding, or right away if it had no rows.
                    ldt.Dispose()
                End If

            ' Residential status lookup: description and serial number, ordered by SLNO.
            Case W32.W32CDSLNominee.RESIDSNO.Value
                lsEncSql += " Select " & tcResidentialStatus.DESCR.Value & "       ," & tcResidentialStatus.SLNO.Value & " From " & tcResidentialStatus.table.Name & " Order By " & tcResidentialStatus.SLNO.Value
                If ModGlobal.DBType = W32.DBTYPEENCRYPT Then
                    ModGlobal.RandomKey = CStr(Rnd())
                    lsEncSql = lsEncSql & W32.RANDOMSEPARATOR & ModGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, W32.LOGSQL & lsEncSql)
                    lsEncSql = CommonCryptoEngine.EncryptSql(lsEncSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, W32.LOGENCSQL & lsEncSql)
                End If
                ldt = clsADOCon.GetDataTable(lsEncSql, ModGlobal.ServiceURL, ModGlobal.ServiceURL, ModGlobal.ConnectionDetails(0), lsSQL, ModGlobal.DBType)

                If ldt IsNot Nothing Then
                    If ldt.Rows.Count > 0 Then
                        ' Shows DESCR and stores SLNO. For example, choosing a row whose SLNO is 2
                        ' puts 2 in the cell while its description is displayed.
                        If MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeDetails.Name Then
                            'Nominee
                            With Me.repolenomresidual
                                .DataSource = Nothing
                                .DataSource = ldt.DefaultView
                                .DisplayMember = tcResidentialStatus.DESCR.Value
                                .ValueMember = tcResidentialStatus.SLNO.Value
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' Attaches to the nominee column found by RESIDSNO.Column; this
                            ' happens only when rows came back.
                            CType(loUsrCDSLDetails.grvwcdslnominee.Columns(W32.W32CDSLNominee.RESIDSNO.Column), GridColumn).ColumnEdit = Me.repolenomresidual
                        ElseIf MDIChildrenClass = ListMDIChildrens.frmCDSLNewNomineeGuardianDetails.Name Then
                            'Nominee Guardian
                            With Me.repolenomguarresidual
                                .DataSource = Nothing
                                .DataSource = ldt.DefaultView
                                .DisplayMember = tcResidentialStatus.DESCR.Value
                                .ValueMember = tcResidentialStatus.SLNO.Value
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' The guardian residential item goes to GNMRESIDSNO.Column, the same
                            ' column the GNMRESIDSNO Case below uses.
                            CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMRESIDSNO.Column), GridColumn).ColumnEdit = Me.repolenomguarresidual
                        End If
                    End If
                    ldt.Dispose()
                End If

            ' GNMCountry key: there is no form-name check, so this always binds the guardian
            ' country item and guardian grid, whatever MDIChildrenClass holds. Only the Country
            ' Case, with the guardian form name, reaches the same item with casing and
            ' AccessibleName set as well.
            Case W32.W32CDSLNominee.GNMCountry.Value
                lsEncSql += " Select " & W32.W32Country.DESCText.Value & "      ," & W32.W32Country.COMPCODE.Value
                lsEncSql += " From " & V.tccountry.WVIEWNAME
                ' The same encrypt-and-log sequence as the other lookups.
                If ModGlobal.DBType = W32.DBTYPEENCRYPT Then
                    ModGlobal.RandomKey = CStr(Rnd())
                    lsEncSql = lsEncSql & W32.RANDOMSEPARATOR & ModGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, W32.LOGSQL & lsEncSql)
                    lsEncSql = CommonCryptoEngine.EncryptSql(lsEncSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, W32.LOGENCSQL & lsEncSql)
                End If
                ldt = clsADOCon.GetDataTable(lsEncSql, ModGlobal.ServiceURL, ModGlobal.ServiceURL, ModGlobal.ConnectionDetails(0), lsSQL, ModGlobal.DBType)

                If ldt IsNot Nothing Then
                    If ldt.Rows.Count > 0 Then
                        ' Unlike the Country Case, this binding sets neither CharacterCasing nor
                        ' AccessibleName. Those keep whatever values they already had.
                        With Me.repolenomguarcountry
                            .DataSource = Nothing
                            .DataSource = ldt.DefaultView
                            .DisplayMember = W32.W32Country.DESCText.Value
                            ' As in the Country Case, both members are the description, so the
                            ' guardian cell stores the country description text.
                            .ValueMember = W32.W32Country.DESCText.Value
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = TextEditStyles.HideTextEditor
                            .NullText = ""
                        End With

                        CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMCountry.Column), GridColumn).ColumnEdit = Me.repolenomguarcountry
                    End If
                    ' Disposed whenever a table came back, whether or not it had rows.
                    ldt.Dispose()
                End If

            ' GNMStatus key: the same three-column status query, bound to the guardian item only,
            ' with no form-name check.
            Case W32.W32CDSLNominee.GNMStatus.Value
                lsEncSql = " Select " & W32.CdslNomineeStatus.CODEDELIVERIMAP.Value
                lsEncSql += " ," & W32.CdslNomineeStatus.DESCTEXT.Value
                lsEncSql += " ," & W32.CdslNomineeStatus.FULLCODE_DESC.Value
                lsEncSql += " From " & V.tccdslnomineestatus.WVIEWNAME
                If ModGlobal.DBType = W32.DBTYPEENCRYPT Then
                    ModGlobal.RandomKey = CStr(Rnd())
                    lsEncSql = lsEncSql & W32.RANDOMSEPARATOR & ModGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, W32.LOGSQL & lsEncSql)
                    lsEncSql = CommonCryptoEngine.EncryptSql(lsEncSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, W32.LOGENCSQL & lsEncSql)
                End If
                ldt = clsADOCon.GetDataTable(lsEncSql, ModGlobal.ServiceURL, ModGlobal.ServiceURL, ModGlobal.ConnectionDetails(0), lsSQL, ModGlobal.DBType)

                If ldt IsNot Nothing Then
                    If ldt.Rows.Count > 0 Then
                        ' Shows DESCTEXT and stores CODEDELIVERIMAP, matching the guardian branch
                        ' of the Status Case.
                        With Me.repolenomguarstatus
                            .DataSource = Nothing
                            .DataSource = ldt.DefaultView
                            .DisplayMember = W32.CdslNomineeStatus.DESCTEXT.Value
                            .ValueMember = W32.CdslNomineeStatus.CODEDELIVERIMAP.Value
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = TextEditStyles.HideTextEditor
                            .NullText = ""
                        End With

                        ' Attached only when rows came back; otherwise the guardian status column
                        ' keeps its earlier editor.
                        CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMStatus.Column), GridColumn).ColumnEdit = Me.repolenomguarstatus
                    End If
                    ldt.Dispose()
                End If

            ' GNMRelationship key: the same ordered relationship query, always applied to the
            ' guardian grid regardless of MDIChildrenClass.
            Case W32.W32CDSLNominee.GNMRelationship.Value
                lsEncSql += " Select " & tcRelationship.CODE.Value & "      ," & tcRelationship.DESCR.Value & "      ," & tcRelationship.FULLCODE_DESC.Value & " From " & tcRelationship.table.Name & " Order By " & W32.Fld_SLNO
                If ModGlobal.DBType = W32.DBTYPEENCRYPT Then
                    ModGlobal.RandomKey = CStr(Rnd())
                    lsEncSql = lsEncSql & W32.RANDOMSEPARATOR & ModGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, W32.LOGSQL & lsEncSql)
                    lsEncSql = CommonCryptoEngine.EncryptSql(lsEncSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, W32.LOGENCSQL & lsEncSql)
                End If
                ldt = clsADOCon.GetDataTable(lsEncSql, ModGlobal.ServiceURL, ModGlobal.ServiceURL, ModGlobal.ConnectionDetails(0), lsSQL, ModGlobal.DBType)

                If ldt IsNot Nothing Then
                    If ldt.Rows.Count > 0 Then
                        'Nominee Guardian
                        With Me.repolenomguarrelationship
                            .DataSource = Nothing
                            .DataSource = ldt.DefaultView
                            .DisplayMember = tcRelationship.DESCR.Value
                            .ValueMember = tcRelationship.CODE.Value
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = TextEditStyles.HideTextEditor
                            .NullText = ""
                        End With

                        ' Attached to the guardian column only when the query returned rows.
                        CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMRelationship.Column), GridColumn).ColumnEdit = Me.repolenomguarrelationship
                    End If
                    ldt.Dispose()
                End If

            ' GNMRESIDSNO key: the same residential query ordered by SLNO, always bound to the
            ' guardian item with no form-name check.
            Case W32.W32CDSLNominee.GNMRESIDSNO.Value
                lsEncSql += " Select " & tcResidentialStatus.DESCR.Value & "       ," & tcResidentialStatus.SLNO.Value & " From " & tcResidentialStatus.table.Name & " Order By " & tcResidentialStatus.SLNO.Value
                If ModGlobal.DBType = W32.DBTYPEENCRYPT Then
                    ModGlobal.RandomKey = CStr(Rnd())
                    lsEncSql = lsEncSql & W32.RANDOMSEPARATOR & ModGlobal.RandomKey
                    Logger.WriteLog(LogCategory.Debug, W32.LOGSQL & lsEncSql)
                    lsEncSql = CommonCryptoEngine.EncryptSql(lsEncSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, W32.LOGENCSQL & lsEncSql)
                End If
                ldt = clsADOCon.GetDataTable(lsEncSql, ModGlobal.ServiceURL, ModGlobal.ServiceURL, ModGlobal.ConnectionDetails(0), lsSQL, ModGlobal.DBType)

                If ldt IsNot Nothing Then
                    If ldt.Rows.Count > 0 Then
                        'Nominee Guardian
                        With Me.repolenomguarresidual
                            .DataSource = Nothing
                            .DataSource = ldt.DefaultView
                            .DisplayMember = tcResidentialStatus.DESCR.Value
                            .ValueMember = tcResidentialStatus.SLNO.Value
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .CloseUpKey = New KeyShortcut(Keys.Space)
                            .TextEditStyle = TextEditStyles.HideTextEditor
                            .NullText = ""
                        End With

                        CType(loUsrCDSLDetails.grvwcdslnmguardian.Columns(W32.W32CDSLNominee.GNMRESIDSNO.Column), GridColumn).ColumnEdit = Me.repolenomguarresidual
                    End If
                    ' The last lookup disposes its table the same way: whenever one came back,
                    ' with or without rows.
                    ldt.Dispose()
                End If
        End Select

    End Sub

End Class
