' A data-entry form that shows and edits per-client field settings, organised by firm, segment and
' format number, loaded from a database query. The constructor sets the client-code mode flag and
' then runs initialisation, which links the menu entry, configures the code-exists check, fills
' the firm list and navigator, and styles the grids. DisplayRecord takes the client at a navigator
' row, loads that client's rows and picks one firm row to fill the header fields and the selection
' and default-value tabs. Option Compare Text makes the string comparisons here case-insensitive,
' including the firm-number match.
Option Compare Text
Imports System.ServiceModel
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Imports System.Linq
Imports CCMService.Authentication
Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

#Region "Declaration"
    Private FileName As String = String.Empty
    Private FileNameSuffix As String = "LDFiiIcXls"
    Dim lclstInfo() As String = {" 1) Date", " 2) Time", " 3) DateTime", " 4) Telephone No", _
                            " 5) Fax No", " 6) Email Id", " 7) Exchange", " 8) BookType", " 9) Settlement", _
                            "10) Family Code", "11) Family Name", "12) Client Code", "13) Client Name"}
#End Region


#Region "Initialise Part"

    Public Sub New()
        ' The flag is set before initialisation, so DisplayRecord clears the controls, fills the
        ' client code and name from the record and uses the client code as the employer code.
        mbAssignClientCode = 1
        InitializeComponent()
        OnInitialise()
    End Sub

#End Region
#Region "Display And Fill Part"
    ''' <summary>
    ''' Lnstr indexes moDataTable and becomes the navigator position; pFirmNo chooses which of the
    ''' client's firm rows fills the header fields.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lsSql As String
        lsSql = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            ' Quotes are doubled so a client code such as O'Neil stays a valid SQL literal.
            lsSql = lsSql & "  and tblfiixls.cclientcode = '" & Replace(moDataTable.Rows(Lnstr)("ClientCode").ToString(), "'", "''") & "'"
        End If
        Dim ldt As DataTable = (GetDataTable(lsSql))
        Dim lsEmployerCode As String
        If ldt.Rows.Count = 0 Then Exit Sub
        Try
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim lnFirstRowInd As Integer = 0
            ' With no pFirmNo, or no matching firm, lnFirstRowInd stays 0 and the first row is
            ' used; with firms A, B and C and pFirmNo "b", index 1 is chosen because comparison
            ' ignores case.
            If Not pFirmNo Is Nothing Then
                Dim llstRow = ldt.Rows.Cast(Of Object) _
                            .Where(Function(row) row("FirmNumber") = pFirmNo) _
                            .Select(Function(row) row).ToList()
                If llstRow.Count > 0 Then lnFirstRowInd = ldt.Rows.IndexOf(llstRow(0))
            End If
            If mbAssignClientCode Then
                mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
                ctxtClientCode.Text = CheckForNull(Of String)(ldt.Rows(lnFirstRowInd)("ClientCode"))
                ctxtClientName.Text = CheckForNull(Of String)(ldt.Rows(lnFirstRowInd)("ClientName"))
            End If
            cboEditSegment.Text = CheckForNull(Of String)(ldt.Rows(lnFirstRowInd)("Segment"))
            seFormatNo.Value = CheckForNull(Of Integer)(ldt.Rows(lnFirstRowInd)("FormatNo"))
            Dim lsFirmnumber As String

            ' The firm number is trimmed before it drives the firm grid and both tabs.
            lsFirmnumber = ldt.Rows(lnFirstRowInd)("FirmNumber").ToString.Trim
            FillAndSetFirmDetails(lsFirmnumber)
            SetSelect(ldt, grVwFirmDetails)
            FillSelection_Tab(ldt, lsFirmnumber)
            lsEmployerCode = String.Empty
            ' The employer code for default values comes from the client code box in client mode,
            ' otherwise from the profile client code box.
            If mbAssignClientCode Then
                lsEmployerCode = ctxtClientCode.Text
            Else
                lsEmployerCode = ctxtProfileClientCode.Text
            End If
            FillDefaultVal_Tab(lsFirmnumber, lsEmployerCode, cboEditSegment.Text, CStr(ldt.Rows(lnFirstRowInd)("FormatNo")))
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails) : End If

            FocusProperRow_GrvAlldata("ClientCode", ctxtClientCode.Text, pFirmNo, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' The query table is disposed even when filling the controls throws.
            ldt.Dispose()
            ldt = Nothing
        End Try
    End Sub
#End Region

#Region "Button Events"

#End Region
#Region "User Defined Functions"
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuLdFiiIcXlsFieldMaster
        OnInitialiseChild()
        FillDNFillDisplay()
        SetGridFeatures(grVwFirmDetails)
    End Sub
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlSubGroup.StyleController = StyleController
        moFileTransfer = New CCMFileTransfer()
        FillFirmDetails(Nothing, Nothing)

        SetGridFeatures_Fii()
        ControlInfo.AssignControlInfo(Of LDFIICIXLSFieldMaster)(Me)
    End Sub

    Private Sub SetGridFeatures_Fii()
        Call SetGridFeatures(grVwSelectionCriteria)
        Call SetGridFeatures(grVwDefaultValue_Exch)
        Call SetGridFeatures(grVwHeaderFooter)
    End Sub

    Private Sub AssignForEventHandler()
        TxtCode = ctxtClientCode
        RepChkEdit = RepChkSelect
    End Sub
    Private Sub AssignForCodeExists()
        ' Code-exists checks look up the code column of the employer table over the link and
        ' report the name "Employer".
        moCodeExistStruct.CodeColumnName = "cemployercode"
        moCodeExistStruct.TableName = "tblemployer@cmldlink"
        moCodeExistStruct.NameShown = "Employer"
    End Sub


    Private Sub OnLoad_FIIICXls()
        ' The firm grid and the other grid views start read-only before the selection lookup is
        ' filled.
        grVwFirmDetails.OptionsBehavior.Editable = False
        SetGridView_Editable(False)
        FillSelection_Lookup()
    End Sub

#End Region

End Class
