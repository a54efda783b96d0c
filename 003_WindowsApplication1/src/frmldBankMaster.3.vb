' Loads one bank master record into the form and prepares the form for use. DisplayRecord picks
' the bank code from row Lnstr of moDataTable and stores it in Ds_dpIdCode just before
' GetDisplayQuery builds the detail query. It then fills the controls from one row of the result,
' chosen by firm number when one is given, and syncs the firm grid and navigator. InitialSetup
' creates inlocdet, whose city box DisplayRecord fills, so it must run before any record is shown.
' Text comparison makes string equality case-insensitive, including the firm-number match.
Option Compare Text
Imports CCMService.Entity
Imports clientlevel.mnuBarAutomate
Imports CCMDPBase
Imports CCMService.Common
Partial Public Class frmLDBankMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region "Displayrecord"
    ''' <summary>
    ''' Displays the record at the 
    ''' specified location in the list
    ''' </summary>
    ''' <param name="Lnstr">
    ''' Display Row number
    ''' </param>
    ''' <param name="pFirmNo">
    ''' Specifies FirmNumber
    ''' </param>
    Public Sub DisplayRecord(Optional Lnstr As Integer = Nothing, Optional pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub
        ' An omitted Lnstr arrives as 0, so the first list row is used. This line runs before the
        ' Try, so an error here does not reach PopException.
        Ds_dpIdCode = CStr(moDataTable.Rows(Lnstr).Item("BM_DEPCODE"))
        Dim lcstrSql1 As String = Me.GetDisplayQuery()
        Dim dt As DataTable = GetDataTable(lcstrSql1, DefaultConnection)
        If dt.Rows.Count = 0 Then Exit Sub
        Try
            moLdcommFunc.LD_ClearControls(Me)
            Me.ClearCheckedListBox(chkCboEditFirmNo)
            ' Defaults to 0: the first detail row is shown unless a firm match is found below.
            Dim lcntr As Integer = Nothing
            If Not pFirmNo Is Nothing Then
                ' Only the row value is trimmed, not pFirmNo, and the match ignores case. For
                ' example, " ab01 " matches "AB01".
                Dim lstr = (From result As Object In dt.Rows Where Trim(CStr(result.Item("BF_FIRMNO"))) = pFirmNo Select result).ToList()
                If lstr.Count > 0 Then
                    ' Takes the first matching row. If rows 0 to 2 exist and only row 2 matches,
                    ' lcntr becomes 2.
                    lcntr = dt.Rows.IndexOf(lstr(0))
                End If
            End If
            ctxtBankCode.Text = TohandleNull(Of String)(Trim(CStr(dt.Rows(lcntr).Item("BM_DEPCODE"))))
            CtxtBankName.Text = TohandleNull(Of String)(dt.Rows(lcntr).Item("BM_DEPNAME"))
            ctxtRtgsname.Text = TohandleNull(Of String)(dt.Rows(lcntr).Item("BM_RTGSNAME"))
            spneditAcNoLen.Value = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_ACNOLEN"))
            ctxtAdd1.Text = TohandleNull(Of String)(dt.Rows(lcntr).Item("BM_ADDEMP1"))
            ctxtAdd2.Text = TohandleNull(Of String)(dt.Rows(lcntr).Item("BM_ADDEMP2"))
            ctxtAdd3.Text = TohandleNull(Of String)(dt.Rows(lcntr).Item("BM_ADDEMP3"))
            inlocdet.TxtEditCity.Text = TohandleNull(Of String)(dt.Rows(lcntr).Item("BM_CITY"))
            ntxtPinCode.Text = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_PINCODE"))
            CmbPaymentMode.Text = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_PMTMODE"))
            ' Zero clears the box; any other value checks it.
            If dt.Rows(lcntr).Item("BM_DEPMASTER") = 0 Then
                chkAtomBank.CheckState = CheckState.Unchecked
            Else
                chkAtomBank.CheckState = CheckState.Checked
            End If
            ctxtatombankcode.Text = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_ATOMCODE"))
            ctxtcommonifsccode.Text = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_COMIFSC"))
            ' Both EditValue and Text are set from the same column.
            lealphaaccount.EditValue = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_LIENACCT"))
            lealphaaccount.Text = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_LIENACCT"))
            leasbaaccount.EditValue = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_YBLACCNT"))
            leasbaaccount.Text = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_YBLACCNT"))
            ntxtRTGSValueLimit.Text = TohandleNull(Of Integer)(dt.Rows(lcntr).Item("BM_RTGSVALUELIMIT"))
            Me.FillAndSetFirmDetails(dt.Rows(lcntr).Item("BF_FIRMNO").ToString.Trim)
            Me.SetSelect(dt, Me.grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                Me.FocusProperRow(pFirmNo, Me.grVwFirmDetails)
            End If
            Me.FocusProperRow_GrvAlldata("BM_DEPCODE", ctxtBankCode.Text, pFirmNo, Nothing, Nothing)
            ' The navigator position is moved last, after all controls and grids are filled for
            ' this record.
            DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            PopException(ex, Me)
        Finally
            ' Runs even when filling fails, so the detail table is released on every path past the
            ' Try.
            dt.Dispose()
            dt = Nothing
        End Try
    End Sub
#End Region

    Private Sub InitialSetup()
        mnuParentFrm = AtparSingleton.GetInstance.MainMenu.mnuldbankmaster
        inlocdet = New LocationTrio(LayCtrlSubGroup, layitemCity, Nothing, Nothing, Nothing, Nothing)
        SetDataBinding()
        InitializeControlsForUserInteraction()
        FillDNFillDisplay()
    End Sub
End Class
