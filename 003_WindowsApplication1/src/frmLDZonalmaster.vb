Option Compare Text

Imports DevExpress.XtraGrid.Views.Base

''' <summary>
''' The L&amp;D zonal master (menu item mnuldzonal, and the L&amp;D form of FrmCDSLZonalmaster's depository switch): a
''' zonal code per firm with its name and address, kept in the back office's tblzonalmaster over the link @cmldlink,
''' which the employee master reads its zones from. Added, changed and deleted through zensatro.sp_ldzonalmaster, as
''' the courier master keeps its codes.
''' </summary>
Public Class frmLDZonalmaster
    Implements IZensatroOperation, IOperationRole

    Private Const DisplayQuery As String = "select cfirmnumber as ""FirmNumber"", czocode as ""Code"", trim(czoname) as ""Name"", trim(caddress1) as ""Address1"", trim(caddress2) as ""Address2"", trim(caddress3) as ""Address3"" from ldbo.tblzonalmaster@cmldlink "

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        OnInitialise()
    End Sub

#Region "Form Level Events"
    Private Sub frmLDZonalmaster_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub
#End Region

#Region "Display Record"
    ''' <summary>
    ''' Lnstr indexes moDataTable, the navigator's zonal codes; pFirmNo picks which firm's row is shown, row 0 where it
    ''' is Nothing or matches none.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)

        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim loDt As DataTable = GetDataTable(GetDisplayQuery(1) & " where czocode = '" & moDataTable.Rows(Lnstr)("Code").ToString().Replace("'", "''") & "' ")
        If loDt.Rows.Count = 0 Then Exit Sub
        Try
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim lnRow As Integer = 0
            If pFirmNo IsNot Nothing Then
                Dim loFirmRows As List(Of Object) = (From dtrow In loDt.Rows Where CheckForNull(Of String)(dtrow.item("FirmNumber")) = pFirmNo Select dtrow).ToList()
                If loFirmRows.Count > 0 Then
                    lnRow = loDt.Rows.IndexOf(loFirmRows(0))
                End If
            End If

            ctxtZonalCode.Text = CheckForNull(Of String)(moDataTable.Rows(Lnstr)("Code"))
            ctxtZonalName.Text = CheckForNull(Of String)(loDt.Rows(lnRow)("Name"))
            ctxtAdd1.Text = CheckForNull(Of String)(loDt.Rows(lnRow)("Address1"))
            ctxtAdd2.Text = CheckForNull(Of String)(loDt.Rows(lnRow)("Address2"))
            ctxtAdd3.Text = CheckForNull(Of String)(loDt.Rows(lnRow)("Address3"))
            FillAndSetFirmDetails(CheckForNull(Of String)(loDt.Rows(lnRow)("FirmNumber")).Trim)
            Me.SetSelect(loDt, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                Me.FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            Me.FocusProperRow_GrvAlldata("Code", ctxtZonalCode.Text, pFirmNo, Nothing, Nothing)

            ' Keeps the navigator position in step with the record shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            loDt.Dispose()
        End Try

    End Sub
#End Region

#Region "user defined functions"
    Private Sub OnInitialise()
        Try
            moCcmValidation = New clsValidate
            mnuBarAutomate.mnuParentFrm = frmMenu.mnuldzonal
            TxtCode = ctxtZonalCode
            TxtName = ctxtZonalName
            RepChkEdit = RepChkSelect
            moCodeExistStruct.CodeColumnName = "czocode"
            moCodeExistStruct.TableName = "ldbo.tblzonalmaster@cmldlink"
            moCodeExistStruct.NameShown = "Zonal"
            FillFirmDetails(chkCboEditFirmNo, Nothing)
            ControlInfo.AssignControlInfo(Of LDZonalMaster)(Me)
            FillDNFillDisplay()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only a result starting with "99" counts as success, and the message is the text after the first "~"; a result
    ''' with Oracle's user error 20001 shows its first line after "20001:", any other result shows whole.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean

        Dim ResultList As New ArrayList
        Dim Lcresult As Object
        Dim mStr() As String
        With ResultList
            .Add("oresult¥O¥C¥")
            .Add(("icfirmnumber¥I¥C¥" + Firms))
            .Add(("icfinancialyear¥I¥C¥" + gcFinancialyear))
            .Add(("iczonalcode¥I¥C¥" + ctxtZonalCode.Text.Trim))
            .Add(("iczonalname¥I¥C¥" + ctxtZonalName.Text.Trim))
            .Add(("icaddress1¥I¥C¥" + ctxtAdd1.Text.Trim))
            .Add(("icaddress2¥I¥C¥" + ctxtAdd2.Text.Trim))
            .Add(("icaddress3¥I¥C¥" + ctxtAdd3.Text.Trim))
            .Add(("icuact¥I¥C¥" + mCucat))
        End With
        Lcresult = LD_ExecProcedure("Zensatro.sp_LdZonalMaster", ResultList, gcUserId, gcUserPass, gcDataString(0), 1)

        If Lcresult.Substring(0, 2) = "99" Then
            mStr = Split(Lcresult, "~")
            lcReturnMsg = mStr(1).Trim
        ElseIf Lcresult.Contains("20001") Then
            mStr = Lcresult.Split(vbLf)
            lcReturnMsg = mStr(0).Substring(mStr(0).IndexOf("20001:") + 6)
            ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        Else
            lcReturnMsg = Lcresult
            ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Checks run in order, and the first failure shows its message and stops; the code-exists lookup runs once the
    ''' firm and code are given.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            ZensatroShowMessage("Select Firm To Save.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, Me)
            Return False
        ElseIf ctxtZonalCode.Text.Trim.Equals(String.Empty) Then
            ZensatroShowMessage("Zonal Code cannot be blank.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, Me)
            Return False
        ElseIf CheckCodeExist(Nothing) = False Then
            Return False
        ElseIf ctxtZonalName.Text.Trim.Equals(String.Empty) Then
            ZensatroShowMessage("Zonal Name cannot be blank.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, Me)
            Return False
        ElseIf CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then
            Return False
        End If
        Return True

    End Function
#End Region

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return DisplayQuery
    End Function

    Public Overrides Function GetOrderBy() As String
        Return " order by czocode, cfirmnumber"
    End Function

    ''' <summary>
    ''' Shows the record of the focused grid row's code and firm.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)
        Dim dr As DataRow = grVWAllData.GetFocusedDataRow
        FindIndex(String.Format("Code ='{0}'", dr("Code").ToString().Replace("'", "''")), dr("FirmNumber").ToString(), True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        FillDNFillDisplay(" select czocode as ""Code"" from ldbo.tblzonalmaster@cmldlink group by czocode order by czocode ", {"Code"}, chkCboEditFirmNo)
    End Sub

#Region "Interface Routines"

    ''' <summary>
    ''' The firm combo is enabled only here, so firms are chosen only when adding a record.
    ''' </summary>
    Sub frmAdd() Implements IZensatroOperation.frmAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtZonalCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Sub frmBrowse() Implements IZensatroOperation.frmBrowse

    End Sub

    ''' <summary>
    ''' Deletes the code from the firms shown, without the save's checks.
    ''' </summary>
    Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim lcErrorMsg As String = String.Empty
        If CallProcedure(lcErrorMsg) = True Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not (lcErrorMsg.Equals(String.Empty)) Then
            ZensatroShowMessage(lcErrorMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub

    ''' <summary>
    ''' The code and firms are locked while editing, so an edit cannot change which record it targets.
    ''' </summary>
    Sub frmEdit() Implements IZensatroOperation.frmEdit
        ctxtZonalCode.Enabled = False
        chkCboEditFirmNo.Enabled = False
        ctxtZonalName.Focus()
    End Sub

    Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    Sub frmFind() Implements IZensatroOperation.frmFind

    End Sub

    Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    ''' <summary>
    ''' Yes validates and saves, and No discards through CommonAfterOperation.
    ''' </summary>
    Sub frmSave() Implements IZensatroOperation.frmSave
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If ValidateOnSave() = False Then Return
            Dim lcErrorMsg As String = String.Empty
            If Not CallProcedure(lcErrorMsg) Then Exit Sub
            ZensatroShowMessage(lcErrorMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        End If
    End Sub

#End Region

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("LdZonalAdd", "LdZonalEdit", "LdZonalDel", Me)
    End Function

End Class
