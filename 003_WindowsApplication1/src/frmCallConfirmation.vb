' Shows call-confirmation details for the values currently held by FrmDalvezoPCR in a grid, and
' packs the first row's edits into an insert built by SqlInsert. getConfirmationDetailQyery builds
' the shared field getFullQueryData. The Load handler and the No branch of SaveQuery pass that
' field to GetDataTable, so it must be built first. SaveQuery reads row 0, joins its values into
' one separator-delimited string and hands it to CollectData, which returns the finished query
' through a ByRef argument. Option Compare Text makes every string comparison here
' case-insensitive, including the "CH-Yes" checks and the TableInfo match.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Navigation
Imports WindowsApplication1.ResponseModel
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common

Public Class frmCallConfirmation
    ''' <summary>
    ''' Stays empty unless the second constructor sets it; when it is not blank,
    ''' getConfirmationDetailQyery adds a LIKE filter line on ShortDescription.
    ''' </summary>
    Dim CurrentAdvRequestType As String = String.Empty
    Dim query As String = String.Empty
    ''' <summary>
    ''' Shared by getConfirmationDetailQyery, which writes it, and by the Load handler and
    ''' SaveQuery, which read it.
    ''' </summary>
    Dim getFullQueryData As String = String.Empty
    Dim RejectionList As New RejectionList
    Dim DatabaseQuery As String = String.Empty
    ''' <summary>
    ''' One editor instance serves all four flag columns, so its checked and unchecked values apply
    ''' to each of them.
    ''' </summary>
    Dim RolePageAccess2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Drop-down editor for the TableInfo column; its three items are added in the Load handler.
    ''' </summary>
    Dim rootType As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Public Sub New()

        WaitForm.Instance("", Me) = True

        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    Public Sub New(poCurrentAdvRequestType As String)
        ' Chaining to the default constructor shows the wait form and initializes the designer
        ' before the filter is stored; the filter must be set before Load, because Load builds the
        ' query.
        Me.New()
        CurrentAdvRequestType = poCurrentAdvRequestType
    End Sub
    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        SaveQuery()
    End Sub
    Private Sub butExit_Click(sender As Object, e As EventArgs) Handles butExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' With ShowMessageBox False the prompt is skipped and treated as Yes, and success returns True
    ''' instead of closing the form.
    ''' </summary>
    Private Function SaveQuery(Optional ShowMessageBox As Boolean = True) As Boolean
        Try
            Dim response As Object = Nothing
            If ShowMessageBox Then
                response = AppUtils.ShowMessage(AppConstants.SaveChangesConfirmation, Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, Nothing)
            Else
                response = System.Windows.Forms.DialogResult.Yes
            End If

            ' Yes falls through to the save. No rebuilds the query and rebinds the grid, which
            ' discards the grid edits. Cancel leaves the screen as it is.
            If response = System.Windows.Forms.DialogResult.Yes Then
                'If Clicked Yes Saves the Changes
            ElseIf response = System.Windows.Forms.DialogResult.No Then
                'If Clicked No Reloads the Changes in the Grid
                getConfirmationDetailQyery()
                grConCallConfirmation.DataSource = GetDataTable(getFullQueryData, IsCipherRequired)
                Return False
            ElseIf response = System.Windows.Forms.DialogResult.Cancel Then
                'If Clicked Cancel then Go back to the same screen
                Return False
            End If
            WaitForm.Instance("", Me) = True
            'Get Table Name
            Dim Tableinfo As String = String.Empty
            Dim ConfirmationStatus As String = String.Empty

            ' Only row 0 is read; its TableInfo must equal one of the three module constants,
            ' otherwise the user is told and nothing is saved. The matched value later becomes the
            ' TransNumber entry in CollectData.
            If Convert.ToString(grvwCallconfirmation.GetRowCellValue(0, "TableInfo")) = CallConfirmationModule1 Then

                ConfirmationStatus = CallConfirmationModule1
            ElseIf Convert.ToString(grvwCallconfirmation.GetRowCellValue(0, "TableInfo")) = CallConfirmationModule2 Then

                ConfirmationStatus = CallConfirmationModule2
            ElseIf Convert.ToString(grvwCallconfirmation.GetRowCellValue(0, "TableInfo")) = CallConfirmationModule4 Then

                ConfirmationStatus = CallConfirmationModule4
            Else

                WaitForm.Instance("", Nothing) = False
                Dim resu = AppUtils.ShowMessage("No Table Information Exists", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return False
            End If
            ' Implicit conversion to Integer, so a null or non-numeric cell throws and is handled
            ' by the Catch below.
            Dim CommonClientNumber As Integer = grvwCallconfirmation.GetRowCellValue(0, "CommonClientNumber")

            Dim SecondaryQueryFirst As String = ""
            Dim SecondaryQueryFinance As String = ""
            Dim SecondaryQueryDementia As String = ""
            Dim SecondaryQueryPrimary As String = ""

            ' Each checked flag contributes a comma to its slot; an unchecked flag leaves that
            ' slot empty.
            If grvwCallconfirmation.GetRowCellValue(0, "FamilyCarer") = "CH-Yes" Then
                SecondaryQueryFirst = ","
            End If
            If grvwCallconfirmation.GetRowCellValue(0, "SecondaryCarer") = "CH-Yes" Then
                SecondaryQueryFinance = ","
            End If
            If grvwCallconfirmation.GetRowCellValue(0, "Dementia") = "CH-Yes" Then
                SecondaryQueryDementia = ","
            End If
            If grvwCallconfirmation.GetRowCellValue(0, "Primary") = "CH-Yes" Then
                SecondaryQueryPrimary = ","
            End If

            'Get Value for Update Query
            Dim BoardingStatusPrimary As String = "NULL"
            Dim SubStatusPrimary As String = "NULL"
            Dim RolePrimary As String = "NULL"
            Dim FamilyResidingDementiaPrimary As String = "NULL"
            Dim BoardingStatusSecondary As String = "NULL"
            ' A DBNull cell gives an empty string here, which the IIf below turns into NULL.
            BoardingStatusPrimary = grvwCallconfirmation.GetRowCellValue(0, "BoardingStatus").ToString()
            SubStatusPrimary = grvwCallconfirmation.GetRowCellValue(0, "SubStatus").ToString()
            RolePrimary = grvwCallconfirmation.GetRowCellValue(0, "Role").ToString()
            FamilyResidingDementiaPrimary = grvwCallconfirmation.GetRowCellValue(0, "FamilyResidingDementia").ToString()
            BoardingStatusSecondary = grvwCallconfirmation.GetRowCellValue(0, "BoardingStatus_1").ToString()

            Dim UpdateQuery As String = ""

            ' Nine slots in fixed order: flag, BoardingStatus, flag, SubStatus, flag, Role, flag,
            ' FamilyResidingDementia, BoardingStatus_1. Example: only FamilyCarer is checked,
            ' BoardingStatus is "A" and the rest are empty, giving ",ŔAŔŔNULLŔŔNULLŔŔNULLŔNULL".
            UpdateQuery = SecondaryQueryFirst & "Ŕ" & IIf(BoardingStatusPrimary = "", "NULL", BoardingStatusPrimary) & "Ŕ" &
                    SecondaryQueryFinance & "Ŕ" & IIf(SubStatusPrimary = "", "NULL", SubStatusPrimary) & "Ŕ" &
                    SecondaryQueryDementia & "Ŕ" & IIf(RolePrimary = "", "NULL", RolePrimary) & "Ŕ" &
                    SecondaryQueryPrimary & "Ŕ" & IIf(FamilyResidingDementiaPrimary = "", "NULL", FamilyResidingDementiaPrimary) & "Ŕ" &
                    IIf(BoardingStatusSecondary = "", "NULL", BoardingStatusSecondary)

            ' Tableinfo receives the finished query by reference. CommonClientNumber goes in as
            ' the row number, and UpdateQuery fills the CallResponseFolderName entry.
            If CollectData(Tableinfo, ConfirmationStatus, CommonClientNumber, Nothing, UpdateQuery) = False Then
                WaitForm.Instance("", Nothing) = False
                Return False
            End If

            WaitForm.Instance("", Nothing) = False

            AppUtils.ShowMessage(AppConstants.SaveConfirmationMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            If ShowMessageBox = False Then
                Return True
            Else
                Me.Close()
            End If

        Catch ex As Exception
            ' Any failure is logged, the wait form is hidden, and the exception text is shown
            ' before returning False.
            LogException(ex, Me)
            WaitForm.Instance("", Nothing) = False
            AppUtils.ShowMessage(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds an ArrayList of backtick-prefixed, tab-separated name/value entries and passes it to
    ''' SqlInsert with the login details and the first database name. The result is checked by its
    ''' first two characters. On success, the ErrorMessage and LineFeed markers are removed, the
    ''' text is trimmed, and it is written to EndFullQuery.
    ''' </summary>
    Private Function CollectData(ByRef EndFullQuery As String, res As String, ByRef Rownumber As Integer, Optional ByVal TableInfo As String = Nothing, Optional ByVal UpdateQuery As String = Nothing) As Boolean

        Try
            Dim Terminal As String = String.Empty
            If TableInfo IsNot Nothing Then
                Terminal = TableInfo
            End If
            Dim CallResponseDetails As New ArrayList
            ' SqlInsert receives the entries in this order, with this empty element first.
            CallResponseDetails.Add("")
            CallResponseDetails.Add("`TransNumber	" + res)
            ' Numeric values from FrmDalvezoPCR are converted with CStr before concatenation.
            CallResponseDetails.Add("`CallResponseSubTransactionNumber	" + CStr(FrmDalvezoPCR.CurrentTransNumber))
            CallResponseDetails.Add("`CommonClientNumber	" + CStr(FrmDalvezoPCR.CurrentCommonClientNumber))
            CallResponseDetails.Add("`FirmNumber	" + FrmDalvezoPCR.CurrentFirmNumber)
            CallResponseDetails.Add("`BranchCode	" + FrmDalvezoPCR.CurrentBranchCode)
            CallResponseDetails.Add("`CallResponseRowNumber	" + CStr(Rownumber))
            CallResponseDetails.Add("`CallResponseQuery	" + TableInfo)
            CallResponseDetails.Add("`CallResponseFolderName	" + UpdateQuery)
            CallResponseDetails.Add("`CallResponseDateTime	" + AppUtils.LoginId)

            DatabaseQuery = CStr(SqlInsert("", CallResponseDetails, AppUtils.LoginId, AppUtils.LoginName, AppUtils.DatabaseNames(0), 1))

            Dim getQuery As String() = Split(DatabaseQuery, LineFeed)

            ' A result shorter than two characters makes Substring throw, which the Catch below
            ' handles. When the prefix is not ErrorMessage, the result is logged,
            ' CallResponseInsertQuery is shown and False is returned.
            If DatabaseQuery.Substring(0, 2) <> ErrorMessage Then
                CCMService.Common.Logger.WriteLog(LogCategory.Information, DatabaseQuery)
                Dim resu = ShowMessage(CallResponseInsertQuery, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return False
            End If

            'Trim is used to exactly fetch the Full Query for Execution
            EndFullQuery = CStr(DatabaseQuery.ToString().Replace(ErrorMessage, "").Replace(LineFeed, "").Trim())
            Return True

        Catch ex As Exception
            ' Only logged; the function then ends without a Return, so its result is False.
            LogException(ex, Me)
        End Try


    End Function
    ''' <summary>
    ''' The query starts with a LineFeed and then "`=" plus the procedure name, with the transaction
    ''' number appended directly. Firm number, client number and client code follow, separated by
    ''' "Ŕ" and ended by a LineFeed. Passing True adds a "CH-Yes" line.
    ''' </summary>
    Public Function getConfirmationDetailQyery(Optional ByVal bool As Boolean = False)
        Try
            'Query to GET Details
            getFullQueryData = LineFeed +
                    "`=GetTransactionDetail.uspGet_CallConfirmationDetails" & FrmDalvezoPCR.CurrentTransNumber & "Ŕ" _
                        & FrmDalvezoPCR.CurrentFirmNumber & "Ŕ" & FrmDalvezoPCR.CurrentCommonClientNumber & "Ŕ" & FrmDalvezoPCR.CurrentClientCode & LineFeed +
                ""
            If bool Then
                getFullQueryData += LineFeed +
                        "CH-Yes"
            End If
            ' Trim means a value made only of spaces adds no filter.
            If Not String.IsNullOrEmpty(CurrentAdvRequestType.Trim()) Then
                getFullQueryData += LineFeed +
                        "`ShortDescription`LIKE`" & CurrentAdvRequestType
            End If

            'Added for Master Encrypt
            If IsCipherRequired = 1 Then
                ' A random number is appended after the ErrorMessage marker, and the plain text is
                ' logged before encryption.
                RandomNumber = Rnd()
                getFullQueryData += ErrorMessage & RandomNumber
                CCMService.Common.Logger.WriteLog(LogCategory.Debug, "getFullQueryData  " + getFullQueryData)
                ' The encrypted text replaces the field, and GetDataTable receives
                ' IsCipherRequired along with it.
                getFullQueryData = CCMService.Common.CommonCryptoEngine.EncryptSql(getFullQueryData, "YOUR_SQL_ENCRYPTION_KEY")
            End If

            Return getFullQueryData


        Catch ex As Exception
            ' On failure the exception is logged and the function returns Nothing;
            ' getFullQueryData keeps whatever had been built.
            LogException(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Builds and binds the data, attaches the editors and hides columns. Hiding by index 0, 1, 4
    ''' and 8 depends on the column order of the returned result set.
    ''' </summary>
    Private Sub frmCallConfirmation_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            'CheckEdit
            'Added to convert checkbox
            Dim piResult = getConfirmationDetailQyery()
            Dim dt As DataTable = GetDataTable(getFullQueryData, IsCipherRequired)
            grConCallConfirmation.DataSource = dt
            ' Columns.Item by name throws if the result lacks that column, and then none of the
            ' later settings are applied.
            grvwCallconfirmation.Columns.Item("FamilyCarer").ColumnEdit = RolePageAccess2
            grvwCallconfirmation.Columns.Item("SecondaryCarer").ColumnEdit = RolePageAccess2
            grvwCallconfirmation.Columns.Item("Dementia").ColumnEdit = RolePageAccess2
            grvwCallconfirmation.Columns.Item("Primary").ColumnEdit = RolePageAccess2
            grvwCallconfirmation.Columns.Item("TableInfo").ColumnEdit = rootType
            grvwCallconfirmation.Columns.Item(0).Visible = False
            grvwCallconfirmation.Columns.Item(1).Visible = False
            grvwCallconfirmation.Columns.Item(4).Visible = False
            grvwCallconfirmation.Columns.Item(8).Visible = False
            grvwCallconfirmation.Columns("CommonClientNumber").Visible = False
            ' These are the three values SaveQuery accepts in TableInfo.
            Dim b1 As Integer = rootType.Items.Add(CallConfirmationModule1)
            Dim b2 As Integer = rootType.Items.Add(CallConfirmationModule2)
            Dim b3 As Integer = rootType.Items.Add(CallConfirmationModule4)
            ' These strings are what the flag cells store, and SaveQuery compares them with
            ' "CH-Yes".
            RolePageAccess2.ValueChecked = "CH-Yes"
            RolePageAccess2.ValueUnchecked = "CH-No"

        Catch ex As Exception
            ' Load errors are only logged, so the form still opens with whatever setup completed.
            LogException(ex, Me)
        End Try
    End Sub
End Class
