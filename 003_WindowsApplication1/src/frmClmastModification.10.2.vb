' Sets up the in-cell editors of the grvwkradirector grid view on lousrOtherDetails2. It fills
' five lookup editors from database tables and then fixes the length, casing and masks of the text
' editors. The lookups run one after another, each using the shared gcUserId, gcUserPass and
' gcDataString(0) connection values. Any exception in any step goes to CatchOperations and ends
' the method, so the later editors are left unconfigured.
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    Friend Sub setlookupkra()
        Try
            Dim lccondition As String
            Dim lcerror As String
            lcerror = ""
            Dim dt As New DataTable
            lccondition = "Select  tblccmkrarelationship.CRELATIONSHIPDESC as ""CRELATIONSHIPDESC"" from tblccmkrarelationship  "
            ' lcerror is passed in but never read afterwards, so a failed or empty query just
            ' skips this block silently and the column keeps whatever editor it had before.
            dt = ModDataCall.LD_DataTable(lccondition, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If dt IsNot Nothing Then
                ' A lookup is attached only when at least one row came back; with zero rows the
                ' column keeps its current editor and the binding is not cleared.
                If dt.Rows.Count > 0 Then
                    With repolekrareln
                        ' The old source is cleared before the new view is attached, so a repeat
                        ' call rebinds from scratch.
                        .DataSource = Nothing
                        .DataSource = dt.DefaultView
                        .DisplayMember = "CRELATIONSHIPDESC"
                        ' Display and value use the same column, so the grid cell stores the
                        ' description text itself.
                        .ValueMember = "CRELATIONSHIPDESC"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        ' Space closes the popup, and ImmediatePopup opens it as soon as the user
                        ' starts typing.
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With
                    ' Columns looks the column up by field name; if the view has no such column
                    ' this line throws and the Catch ends the whole method.
                    lousrOtherDetails2.grvwkradirector.Columns("CRELATIONSHIPDESC").ColumnEdit = repolekrareln
                End If
            End If
            dt = Nothing

            lcerror = ""
            ' The description is trimmed in SQL so stored cell values carry no padding.
            lccondition = "Select trim(tblccmkrapepstatus.CPEPSTATUSDESC) as ""CPEPSTATUSDESC"" from tblccmkrapepstatus"
            dt = ModDataCall.LD_DataTable(lccondition, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    With repolekrapepstatus
                        .DataSource = Nothing
                        .DataSource = dt.DefaultView
                        .DisplayMember = "CPEPSTATUSDESC"
                        .ValueMember = "CPEPSTATUSDESC"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With
                    lousrOtherDetails2.grvwkradirector.Columns("CPEPSTATUSDESC").ColumnEdit = repolekrapepstatus
                End If
            End If
            dt = Nothing

            lcerror = ""
            lccondition = "SELECT TRIM(CIDPROOFDESC) as ""CIDPROOFDESC"" ,TRIM(CIDPROOFCODE) as ""CIDPROOFCODE"" FROM TBLCCMKRAIDPROOF "
            dt = ModDataCall.LD_DataTable(lccondition, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    With repolekraaddrproof
                        .DataSource = Nothing
                        .DataSource = dt.DefaultView
                        .DisplayMember = "CIDPROOFDESC"
                        ' The value is the code while the text shown is the description, so the
                        ' CADDRESSPROOFDESC column actually holds the proof code. For example, a
                        ' row with code A and description B shows B but saves A.
                        .ValueMember = "CIDPROOFCODE"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        ' NullText here is a single space, unlike the empty string on the other
                        ' lookups.
                        .NullText = " "
                    End With
                    lousrOtherDetails2.grvwkradirector.Columns("CADDRESSPROOFDESC").ColumnEdit = repolekraaddrproof
                End If
            End If
            dt = Nothing

            lcerror = ""
            ' The country is trimmed and upper-cased in SQL, so the stored text matches the
            ' upper-case text typed into the other editors.
            lccondition = "SELECT upper(trim(TBLCCMKRACOUNTRY.CCOUNTRYDESC)) AS ""CCOUNTRY""  FROM TBLCCMKRACOUNTRY "
            dt = ModDataCall.LD_DataTable(lccondition, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    With repolekracountry
                        .DataSource = Nothing
                        .DataSource = dt.DefaultView
                        .DisplayMember = "CCOUNTRY"
                        .ValueMember = "CCOUNTRY"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With
                    lousrOtherDetails2.grvwkradirector.Columns("CCOUNTRY").ColumnEdit = repolekracountry
                End If
            End If
            dt = Nothing

            lcerror = ""
            lccondition = "SELECT UPPER(TRIM(TBLCCMKRASTATES.CSTATEDESC)) AS ""CSTATE"",UPPER(TRIM(TBLCCMKRASTATES.CSTATECODE)) as ""CSTATECODE"" FROM TBLCCMKRASTATES "
            dt = ModDataCall.LD_DataTable(lccondition, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    With repolekrastate
                        .DataSource = Nothing
                        .DataSource = dt.DefaultView
                        .DisplayMember = "CSTATE"
                        ' As with address proof, the CSTATE column stores the state code and shows
                        ' the description.
                        .ValueMember = "CSTATECODE"
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = ""
                    End With
                    lousrOtherDetails2.grvwkradirector.Columns("CSTATE").ColumnEdit = repolekrastate
                End If
            End If

            repotxtkraname.Name = "repotxtkraname"
            ' Upper casing converts letters as they are typed, so lower-case input is still stored
            ' in capitals.
            repotxtkraname.CharacterCasing = CharacterCasing.Upper
            repotxtkraname.MaxLength = 100

            repotxtkrapan.CharacterCasing = CharacterCasing.Upper
            repotxtkrapan.MaxLength = 10
            repotxtkrapan.Name = "repotxtkrapan"
            repotxtkrapan.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
            ' The core of the mask is five capitals, four digits and one capital. That is ten
            ' characters, which equals MaxLength, and the upper casing set above lets lower-case
            ' typing still satisfy the capital classes.
            repotxtkrapan.Mask.EditMask = "((\+\10)?[A-Z]{5,5})(\d{4})([A-Z]{1,1})"
            repotxtkrapan.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx


            repotxtkrauid.MaxLength = 12
            ' Only a numeric edit format is set here and no mask, so MaxLength is the only input
            ' limit this method puts on the field.
            repotxtkrauid.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkrauid.Name = "repotxtkrauid"

            ' This editor gets only a length limit; its casing and name are not touched here.
            repotxtkraRelId.MaxLength = 16


            repotxtkraupdatecode.MaxLength = 2
            repotxtkraupdatecode.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric


            repotxtkraadd1.MaxLength = 36
            repotxtkraadd1.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd1.Name = "repotxtkraadd1"


            repotxtkraadd2.MaxLength = 36
            repotxtkraadd2.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd2.Name = "repotxtkraadd2"


            repotxtkraadd3.MaxLength = 36
            repotxtkraadd3.CharacterCasing = CharacterCasing.Upper
            repotxtkraadd3.Name = "repotxtkraadd3"

            ' Only the length is limited, so non-digit characters are not blocked by this setup.
            repotxtkrapin.MaxLength = 6
            repotxtkrapin.Name = "repotxtkrapin"

            repotxtkracity.MaxLength = 36
            repotxtkracity.CharacterCasing = CharacterCasing.Upper
            repotxtkracity.Name = "repotxtkracity"

            ' This free-text state editor allows 75 characters, far more than the 36 used for the
            ' address and city lines.
            repotxtkraotherstate.MaxLength = 75
            repotxtkraotherstate.CharacterCasing = CharacterCasing.Upper
            repotxtkraotherstate.Name = "repotxtkraotherstate"

            repotxtkradesignation.MaxLength = 20
            repotxtkradesignation.CharacterCasing = CharacterCasing.Upper
            repotxtkradesignation.Name = "repotxtkradesignation"

            repotxtkramobileno.MaxLength = 25
            repotxtkramobileno.CharacterCasing = CharacterCasing.Upper
            repotxtkramobileno.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkramobileno.Name = "repotxtkramobileno"

            repotxtkraemailid.MaxLength = 50
            ' Lower casing is needed because the mask below accepts only lower-case letters; typed
            ' capitals are converted before the mask checks them.
            repotxtkraemailid.CharacterCasing = CharacterCasing.Lower
            repotxtkraemailid.Name = "repotxtkraemailid"
            repotxtkraemailid.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
            repotxtkraemailid.Mask.EditMask = "[a-z0-9._-]+@[a-z0-9.-]+\.[a-z]{2,20}"
            repotxtkraemailid.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx


            ' At 135 characters this is the longest text limit set in the method.
            repotxtkranameasperpan.MaxLength = 135
            repotxtkranameasperpan.CharacterCasing = CharacterCasing.Upper
            repotxtkranameasperpan.Name = "repotxtkranameasperpan"

            repotxtkraeid.MaxLength = 30
            repotxtkraeid.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            repotxtkraeid.Name = "repotxtkraeid"

        Catch ex As Exception
            ' Every failure from any step above is passed here with no second argument.
            CatchOperations(ex, Nothing)
        End Try

    End Sub

End Class
