' Sets up the cell editors of the grvwkradirector grid in lousrOtherDetails2. fnFillKRADetails
' runs five queries in a fixed order and binds each result that has rows to one grid lookup
' repository item. It assigns that item as the ColumnEdit of a grid column, then sets length,
' casing, mask and numeric-format rules on the text repository items. When gstrCmpId is "3", each
' query is tagged with a fresh gstrQueryToken and passed through CommonCryptoEngine.EncryptSql
' before it runs, and gstrQueryToken keeps the last token after the call. Option Compare Text
' makes the file's = string comparisons case-insensitive.
Option Compare Text

Imports CCMService.Authentication
Imports CCMService
Imports CCMService.Common
Imports System.Web.UI
Imports System.Security.Cryptography
Imports Oracle.ManagedDataAccess.Types
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports System.Math
Imports DevExpress.Export.Xl
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Repository items for the director grid. fnFillKRADetails dereferences each of them, so each
    ''' must hold an instance before the call, or the resulting exception ends the setup early.
    ''' </summary>
    Friend txtkraDIN As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend repositoryItemglkpedtkranametheerpan As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repositoryItemGlkpedtkraKeyNumber As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repositoryItemGlkpedtkraPincodeCity As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend txtkraPassport As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend repositoryItemglkpedtcitydsg As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repositoryItemglkpedtkraname As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    ''' <summary>
    ''' Five lookup blocks repeat one pattern: build the query, tag and encrypt it for company "3",
    ''' execute it, then bind only when the table is not Nothing and has at least one row. A Nothing
    ''' or empty result leaves that column with the editor it already had, and the method goes on to
    ''' the next block.
    ''' </summary>
    Friend Sub fnFillKRADetails()
        Try
            Dim strSql As String
            Dim strError As String = ""
            Dim dsData As New DataTable
            ' Each block starts again from its own base text, so the token and encryption from the
            ' previous block never carry over into this query.
            strSql = STUP_RMS(110)

            If gstrCmpId = "3" Then
                ' Rnd returns a Single in [0, 1), so the token is text such as 0.7055475. The
                ' shared global gstrQueryToken is overwritten before every query.
                gstrQueryToken = CStr(Rnd())
                strSql = strSql + STUP_RMS(129) + gstrQueryToken
                ' The query is logged once in plain form after the token is appended and again
                ' after EncryptSql, so both forms of the same query reach the log.
                Logger.WriteLog(LogCategory.Info, STUP_RMS(111) + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, STUP_RMS(130))
                Logger.WriteLog(LogCategory.Info, STUP_RMS(131) + strSql)
            End If
            dsData = clsSql.ExecuteDataTable(strSql, gstrConstr, gen, gstrDbOptions(0), strError, gstrCmpId)

            If Not dsData Is Nothing Then
                If dsData.Rows.Count > 0 Then
                    With repositoryItemglkpedtkraname
                        ' Clearing DataSource before assigning the new DefaultView makes a repeat
                        ' call rebind to the latest result instead of keeping the earlier view.
                        .DataSource = Nothing
                        .DataSource = dsData.DefaultView
                        ' Display and value use the same column, so the grid cell stores exactly
                        ' the text the user picks.
                        .DisplayMember = STUP_RMS(11)
                        .ValueMember = STUP_RMS(11)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        ' ImmediatePopup opens the list as soon as typing starts, and Space is the
                        ' key that closes it.
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = String.Empty
                    End With
                    ' The grid column is looked up by the same name as the displayed field, so the
                    ' editor attaches to the column that holds that value.
                    lousrOtherDetails2.grvwkradirector.Columns(STUP_RMS(11)).ColumnEdit = repositoryItemglkpedtkraname
                End If
            End If
            ' dsData and strError are reset so that a result or error text from this query cannot
            ' be taken for the next one's.
            dsData = Nothing
            strError = ""

            strSql = STUP_RMS(112)

            If gstrCmpId = "3" Then
                gstrQueryToken = CStr(Rnd())
                strSql = strSql + STUP_RMS(129) + gstrQueryToken
                Logger.WriteLog(LogCategory.Info, STUP_RMS(111) + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, STUP_RMS(130))
                Logger.WriteLog(LogCategory.Info, STUP_RMS(131) + strSql)
            End If
            dsData = clsSql.ExecuteDataTable(strSql, gstrConstr, gen, gstrDbOptions(0), strError, gstrCmpId)
            If Not dsData Is Nothing Then
                If dsData.Rows.Count > 0 Then
                    With repositoryItemglkpedtcitydsg
                        .DataSource = Nothing
                        .DataSource = dsData.DefaultView
                        .DisplayMember = STUP_RMS(12)
                        .ValueMember = STUP_RMS(12)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .NullText = String.Empty
                    End With
                    lousrOtherDetails2.grvwkradirector.Columns(STUP_RMS(12)).ColumnEdit = repositoryItemglkpedtcitydsg
                End If
            End If
            dsData = Nothing
            strError = ""

            strSql = STUP_RMS(113)

            If gstrCmpId = "3" Then
                gstrQueryToken = CStr(Rnd())
                strSql = strSql + STUP_RMS(129) + gstrQueryToken
                Logger.WriteLog(LogCategory.Info, STUP_RMS(111) + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, STUP_RMS(130))
                Logger.WriteLog(LogCategory.Info, STUP_RMS(131) + strSql)
            End If
            dsData = clsSql.ExecuteDataTable(strSql, gstrConstr, gen, gstrDbOptions(0), strError, gstrCmpId)
            If Not dsData Is Nothing Then
                If dsData.Rows.Count > 0 Then
                    With repositoryItemGlkpedtkraPincodeCity
                        .DataSource = Nothing
                        .DataSource = dsData.DefaultView
                        ' Unlike the first two lookups, this one shows column STUP_RMS(14) but
                        ' stores STUP_RMS(15), and it is attached to a third column, STUP_RMS(16).
                        ' The cell therefore holds the stored value while the popup lists the
                        ' other field.
                        .DisplayMember = STUP_RMS(14)
                        .ValueMember = STUP_RMS(15)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                        ' Empty cells show the STUP_RMS(54) text here, while the other four
                        ' lookups show nothing.
                        .NullText = STUP_RMS(54)
                    End With
                    lousrOtherDetails2.grvwkradirector.Columns(STUP_RMS(16)).ColumnEdit = repositoryItemGlkpedtkraPincodeCity
                End If
            End If
            dsData = Nothing
            strError = ""

            strSql = STUP_RMS(114)

            If gstrCmpId = "3" Then
                gstrQueryToken = CStr(Rnd())
                strSql = strSql + STUP_RMS(129) + gstrQueryToken
                Logger.WriteLog(LogCategory.Info, STUP_RMS(111) + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, STUP_RMS(130))
                Logger.WriteLog(LogCategory.Info, STUP_RMS(131) + strSql)
            End If
            dsData = clsSql.ExecuteDataTable(strSql, gstrConstr, gen, gstrDbOptions(0), strError, gstrCmpId)
            If Not dsData Is Nothing Then
                If dsData.Rows.Count > 0 Then
                    With repositoryItemGlkpedtkraKeyNumber
                        .DataSource = Nothing
                        .DataSource = dsData.DefaultView
                        .DisplayMember = STUP_RMS(13)
                        .ValueMember = STUP_RMS(13)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                        .NullText = String.Empty
                    End With
                    lousrOtherDetails2.grvwkradirector.Columns(STUP_RMS(13)).ColumnEdit = repositoryItemGlkpedtkraKeyNumber
                End If
            End If
            dsData = Nothing
            strError = ""

            strSql = STUP_RMS(115)

            If gstrCmpId = "3" Then
                gstrQueryToken = CStr(Rnd())
                strSql = strSql + STUP_RMS(129) + gstrQueryToken
                Logger.WriteLog(LogCategory.Info, STUP_RMS(111) + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, STUP_RMS(130))
                Logger.WriteLog(LogCategory.Info, STUP_RMS(131) + strSql)
            End If
            dsData = clsSql.ExecuteDataTable(strSql, gstrConstr, gen, gstrDbOptions(0), strError, gstrCmpId)
            If Not dsData Is Nothing Then
                If dsData.Rows.Count > 0 Then
                    With repositoryItemglkpedtkranametheerpan
                        .DataSource = Nothing
                        .DataSource = dsData.DefaultView
                        ' Shown and stored fields differ here too. STUP_RMS(17) is displayed and
                        ' also names the target column, while STUP_RMS(18) is the value written to
                        ' the cell.
                        .DisplayMember = STUP_RMS(17)
                        .ValueMember = STUP_RMS(18)
                        .AutoHeight = False
                        .ImmediatePopup = True
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                        .NullText = String.Empty
                    End With
                    lousrOtherDetails2.grvwkradirector.Columns(STUP_RMS(17)).ColumnEdit = repositoryItemglkpedtkranametheerpan
                End If
            End If

            ' From here on the text editors only get limits and names. None of these settings
            ' depends on the query results, but none of them runs if an earlier query threw.
            With repotxtkraname

                .Name = STUP_RMS(116)
                .CharacterCasing = CharacterCasing.Upper
                .MaxLength = 100

            End With

            With repotxtkrapan
                .CharacterCasing = CharacterCasing.Upper
                .MaxLength = 10
                .Name = STUP_RMS(77)

                ' Strong auto-complete with the STUP_RMS(78) regular-expression mask checks input
                ' as it is typed, on top of the 10-character cap and upper-casing.
                .Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
                .Mask.EditMask = STUP_RMS(78)
                .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx


            End With

            With repotxtkrauid
                ' Capped at 12 characters and formatted as a number while editing. No mask is set,
                ' so the length cap is the only input limit applied here.
                .MaxLength = 12


                .EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric

                .Name = STUP_RMS(79)
            End With
            ' These two text editors get only caps here, 16 and 8 characters, and only txtkraDIN
            ' also gets numeric edit formatting.
            txtkraPassport.MaxLength = 16
            txtkraDIN.MaxLength = 8
            txtkraDIN.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric

            ' The three address lines share the same 36-character, upper-case rule, so one address
            ' can hold up to 108 characters across them.
            With repotxtkraadd1
                .MaxLength = 36
                .CharacterCasing = CharacterCasing.Upper
                .Name = STUP_RMS(117)
            End With

            With repotxtkraadd2
                .MaxLength = 36
                .CharacterCasing = CharacterCasing.Upper
                .Name = STUP_RMS(118)
            End With

            With repotxtkraadd3
                .MaxLength = 36
                .CharacterCasing = CharacterCasing.Upper
                .Name = STUP_RMS(119)
            End With

            ' Pin input is capped at 6 characters, with no casing or format rule.
            With repotxtkrapin
                .MaxLength = 6
                .Name = STUP_RMS(120)
            End With

            With repotxtkracity
                .MaxLength = 36
                .CharacterCasing = CharacterCasing.Upper
                .Name = STUP_RMS(121)
            End With

            With repotxtkraotherstate
                .MaxLength = 75
                .CharacterCasing = CharacterCasing.Upper
                .Name = STUP_RMS(122)
            End With

            ''Designation
            With repotxtkradesignation
                .MaxLength = 20
                .CharacterCasing = CharacterCasing.Upper
                .Name = STUP_RMS(123)
            End With

            ''Mobile Number
            With repotxtkramobileno
                ' Up to 25 characters with numeric edit formatting; upper-casing changes only any
                ' letters typed.
                .MaxLength = 25
                .CharacterCasing = CharacterCasing.Upper
                .EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                .Name = STUP_RMS(124)
            End With

            ''ContactEmail_Id
            With repotxtkraemailid
                .MaxLength = 50
                ' Letters are forced to lower case, and the STUP_RMS(126) regular-expression mask
                ' with strong auto-complete checks the entry within the 50-character cap.
                .CharacterCasing = CharacterCasing.Lower
                .Name = STUP_RMS(125)

                .Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
                .Mask.EditMask = STUP_RMS(126)
                .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx


            End With

            '''Name as per PAN
            With repotxtkranameasperpan
                ' At 135 characters this is the longest text editor set here, and it is
                ' upper-cased like the other name editors.
                .MaxLength = 135
                .CharacterCasing = CharacterCasing.Upper
                .Name = STUP_RMS(127)

            End With

            With repotxtkraeid
                .MaxLength = 30
                ' Up to 30 characters with numeric edit formatting, the same treatment given to
                ' the uid and DIN editors.
                .EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                .Name = STUP_RMS(128)
            End With


        Catch ex As Exception
            ' Any exception stops the whole setup at that point. For example, if the second query
            ' throws, the pincode, key number and last lookups, and every text-editor rule after
            ' them, stay as they were.
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
