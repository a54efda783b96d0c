' Loads CTCL terminal records onto the form: firm numbers into a grid, state names into a lookup,
' and one terminal's full details into the edit controls. FillDisplay fetches the terminal list,
' binds it to the navigator, and passes the first row's CTCL and leased line numbers to
' FillGridDisplay. FillGridDisplay queries that terminal and copies its first row into the
' controls field by field. FillGrid rebinds the firm grid and, when given a leased line number,
' ticks each firm row that matches a terminal row. Text comparison makes every string "=" check
' here, such as "Lease" or "Surrendered", case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Net.Mail
Imports DevExpress.XtraEditors.Repository
Imports System.IO.File
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports System.Diagnostics.Process
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode 1 of getALLFirmnumber fetches the firm list into the form-level ds, which the join
    ''' below both reads and marks; _TCLNumber may be Nothing when only the leased line narrows the
    ''' terminal lookup.
    ''' </summary>
    Private Sub FillGrid(ByVal _LeaseLineNumber As String, Optional ByVal _TCLNumber As String = Nothing)
        Try
            Dim strSql As String = ""
            Dim strerror As String = ""

            strSql = objBLLDCMaster.getALLFirmnumber(UserID, 1, gstrClientLocation)

            ds = CreateDataTable(strSql, gstrUserName, gstrModules, gstrClient(0), strerror, gstrClientLocation)
            grConFirm.DataSource = ds

            ' An empty leased line number skips the marking, so the grid shows the firm list
            ' exactly as loaded.
            If _LeaseLineNumber <> "" Then
                Dim strError1 As String = ""
                Dim strTerminal As String = ""
                ' Mode 2 of getLDCtclTerminal returns the terminal rows for this leased line and
                ' TCL number, and their FirmNumber values decide which firms get ticked.
                strTerminal = objBLLDCMaster.getLDCtclTerminal(UserID, 2, _LeaseLineNumber, _TCLNumber, gstrClientLocation)
                dsTerminal = CreateDataTable(strTerminal, gstrUserName, gstrModules, gstrClient(0), strError1, gstrClientLocation)
                If dsTerminal IsNot Nothing Then
                    If dsTerminal.Rows.Count > 0 Then
                        Dim RowFirmCount As Integer = dsTerminal.Rows.Count
                        For iFirmCount = 0 To RowFirmCount
                            ' The check editor shows decimal 1 as ticked and 0 or null as
                            ' unticked, which matches the 1 written into the checkbox column
                            ' below.
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With
                            ' The inner join on Firm_number = FirmNumber keeps only firm rows that
                            ' have a terminal row; with firms A, B and C and terminal rows for B
                            ' and C, only B and C are set to 1, and a firm matched twice is simply
                            ' set to 1 again.
                            Dim crit = From crs As DataRow In ds.Rows Join cData In dsTerminal On crs.Item("Firm_number") Equals cData.Item("FirmNumber") Select crs
                            For Each crw In crit.ToList
                                crw(new_Checkbox()) = 1
                            Next
                            grConFirm.DataSource = ds
                            grVwFirm.Columns(new_Checkbox).ColumnEdit = RepositoryItemCheckEdit1
                        Next
                        ' The combo shows the firm of the first terminal row, even when several
                        ' firms were ticked.
                        CmbFirmNumber.Text = dsTerminal.Rows(0)(ca_Firm_number()).ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the state lookup from the mode 3 query; State serves as both display text and value,
    ''' so setting LeCTCLState.Text in FillGridDisplay selects a state by its name.
    ''' </summary>
    Private Sub FillStatecityCountry()
        Try
            Dim strGetLocalarea As String = ""
            Dim DTLgetLocalArea As DataTable = New DataTable
            Dim strError As String = ""
            strGetLocalarea = objBLLDCMaster.getLDStatecitycountry(UserID, 3, gstrClientLocation)
            DTLgetLocalArea = CreateDataTable(strGetLocalarea, gstrUserName, gstrModules, gstrClient(0), strError, gstrClientLocation)
            With LeCTCLState
                .Properties.DataSource = DTLgetLocalArea
                .Properties.DisplayMember = ("State")
                .Properties.ValueMember = ("State")
            End With

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mode 3 with empty leased line and CTCL numbers loads the terminal list into the form-level
    ''' dsAoi that dnFillDisplay binds to; with no rows, the detail controls keep their current
    ''' values.
    ''' </summary>
    Private Sub FillDisplay()
        Try
            Dim strSql As String = ""
            Dim strerror As String = ""
            strSql = objBLLDCMaster.getLDCtclTerminal(UserID, 3, "", "", gstrClientLocation)
            dsAoi = CreateDataTable(strSql, gstrUserName, gstrModules, gstrClient(0), strerror, gstrClientLocation)
            dnFillDisplay.DataSource = dsAoi

            If dsAoi.Rows.Count > 0 Then
                FillGridDisplay(dsAoi.Rows(0)(ca_CTCLNumber()).ToString.Trim, dsAoi.Rows(0)(ca_LeasedLine()).ToString.Trim)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The local dsAoi hides the form-level table, so the navigator's data is untouched; note the
    ''' CTCL number comes first here, while getLDCtclTerminal takes the leased line number first.
    ''' </summary>
    Private Sub FillGridDisplay(ByVal _CtclNumber As String, ByVal _LeaseLineNumber As String)
        Try
            Dim strSql As String = ""
            Dim dsAoi As New DataTable
            Dim strerror As String = ""
            ''1- search BY Ctcl no----------
            strSql = objBLLDCMaster.getLDCtclTerminal(UserID, 1, _LeaseLineNumber.Trim, _CtclNumber, gstrClientLocation)
            dsAoi = CreateDataTable(strSql, gstrUserName, gstrModules, gstrClient(0), strerror, gstrClientLocation)
            ' When the terminal is not found, every control keeps what it showed before.
            If dsAoi.Rows.Count > 0 Then

                ' LblmarketSegment receives the string itself rather than a control's Text.
                LblmarketSegment = dsAoi.Rows(0)(ca_MarketSegment()).ToString.Trim
                ' A type of "Lease" shows "CTCL (L)"; any other value, including an empty one,
                ' shows "CTCL (V)".
                CboMarketSegment.Text = IIf(dsAoi.Rows(0)(ca_CtclType()).ToString.Trim = "Lease", "CTCL (L)", "CTCL (V)")
                cTxtLeasedLineID.Text = dsAoi.Rows(0)(za_LeasedLineID()).ToString.Trim
                cTxtUserID.Text = dsAoi.Rows(0)(ca_UserID()).ToString.Trim
                cTxtAddress1.Text = dsAoi.Rows(0)(da_Address1()).ToString.Trim
                cTxtAddress2.Text = dsAoi.Rows(0)(db_Address2()).ToString.Trim
                cTxtAddress3.Text = dsAoi.Rows(0)(ab_Address3()).ToString.Trim
                LeCity.Text = dsAoi.Rows(0)(ca_City()).ToString.Trim
                cTxtPinCode.Text = dsAoi.Rows(0)(Ca_Pincode()).ToString.Trim
                LeCTCLState.Text = dsAoi.Rows(0)(Ca_State()).ToString.Trim
                cTxtTelephone.Text = dsAoi.Rows(0)(ca_Telephone()).ToString.Trim
                cTxtFaxNo.Text = dsAoi.Rows(0)(ca_Faxno()).ToString.Trim
                cTxtEmailID.Text = dsAoi.Rows(0)(cta_EmailID()).ToString.Trim
                cTxtContactPerson.Text = dsAoi.Rows(0)(ca_ContactPerson()).ToString.Trim
                cTxtDesignation.Text = dsAoi.Rows(0)(A_Designation()).ToString.Trim
                CboConnectionMode.Text = dsAoi.Rows(0)(ca_ConnectionMode()).ToString.Trim
                cTxtAPSName.Text = dsAoi.Rows(0)(ca_APSName()).ToString.Trim
                cTxtAPSFatherName.Text = dsAoi.Rows(0)(ca_APSFatherName()).ToString.Trim
                ' The date is set through Text, so an empty value clears the field instead of
                ' being converted to a date.
                DtAPSDOF.Text = dsAoi.Rows(0)(ca_APSDoF()).ToString.Trim
                cTxtAPSResidential.Text = dsAoi.Rows(0)(ca_APSResidential()).ToString.Trim
                cTxtAPSAdderess1.Text = dsAoi.Rows(0)(ca_APSAddress1()).ToString.Trim
                cTxtAPSAddress2.Text = dsAoi.Rows(0)(ca_APSAddress2()).ToString.Trim
                cTxtAPSCity.Text = dsAoi.Rows(0)(ca_APSCity()).ToString.Trim
                cTxtAPDPincode.Text = dsAoi.Rows(0)(ca_APSPincode()).ToString.Trim
                cTxtAPDPermanentAdd1.Text = dsAoi.Rows(0)(Ca_PermanentAddress1()).ToString.Trim
                cTxtPermanentAdd2.Text = dsAoi.Rows(0)(ca_PermanentAddress2()).ToString.Trim
                cTxtAPDPermanentAdd3.Text = dsAoi.Rows(0)(Ca_PermanentAddress3()).ToString.Trim
                cTxtAPDPermCity.Text = dsAoi.Rows(0)(ca_PermanentCity()).ToString.Trim
                cTxtAPDPermntPincode.Text = dsAoi.Rows(0)(ca_PermanentPincode()).ToString.Trim
                ' Each known relationship label from the data is mapped to the form's own
                ' constant; an unknown or empty value leaves CboODRelationship untouched, so it
                ' can keep the previous terminal's text.
                If dsAoi.Rows(0)(ca_ODRelationship()).ToString.Trim = "Authorised Person" Then
                    CboODRelationship.Text = cza_Authorised_Person

                ElseIf dsAoi.Rows(0)(ca_ODRelationship()).ToString.Trim = "Branch Manager" Then
                    CboODRelationship.Text = za_BranchManager
                ElseIf dsAoi.Rows(0)(ca_ODRelationship()).ToString.Trim = "System Administrator" Then
                    CboODRelationship.Text = za_Systemadministrator

                ElseIf dsAoi.Rows(0)(ca_ODRelationship()).ToString.Trim = "Terminal Operator" Then
                    CboODRelationship.Text = za_Terminaloperator

                ElseIf dsAoi.Rows(0)(ca_ODRelationship()).ToString.Trim = "Regional Manager" Then
                    CboODRelationship.Text = za_RegionalManager

                ElseIf dsAoi.Rows(0)(ca_ODRelationship()).ToString.Trim = "Director" Then
                    CboODRelationship.Text = da_Director

                End If


                cTxtODCtclNo.Text = dsAoi.Rows(0)(ca_ODCtcnNo()).ToString.Trim
                ' As with the other date fields, the allotment date is assigned as text, so an
                ' empty database value leaves the editor blank.
                DtODAlloted.Text = dsAoi.Rows(0)(ca_ODDateofALloted()).ToString.Trim
                ' "Surrendered" in any letter case gives "Y"; every other status, including an
                ' empty one, gives "N".
                CmbODStatus.Text = IIf(dsAoi.Rows(0)(ca_ODStatus()).ToString.Trim = "Surrendered", "Y", "N")
                ' This date is set through Text, not DateTime, so it avoids a string-to-date
                ' conversion, as the other date fields do.
                DtODDisable.Text = dsAoi.Rows(0)(Ca_ODDateofDisable()).ToString.Trim
                cTxtODPayment.Text = dsAoi.Rows(0)(ca_ODPayment()).ToString.Trim
                cTxtODNcfm.Text = dsAoi.Rows(0)(ca_ODNcfm()).ToString.Trim
                DtValidUpto.Text = dsAoi.Rows(0)(ca_ODValidUpto()).ToString.Trim
                CboODPurpose.Text = dsAoi.Rows(0)(Ca_ODPurpose()).ToString.Trim
                cTxtODSubBroker.Text = dsAoi.Rows(0)(ca_ODSubbroker()).ToString.Trim
                cTxtODRegNo.Text = dsAoi.Rows(0)(ca_ODRegNo()).ToString.Trim
                cTxtODAuthPerson.Text = dsAoi.Rows(0)(ca_ODAuthperson()).ToString.Trim
                cTxtODMApInDet.Text = dsAoi.Rows(0)(ca_ODMApInDetails()).ToString.Trim

            End If
        Catch ex As Exception
            ' Any exception stops the copying partway, so the controls filled before the failure
            ' keep their new values.
            ShowErrorMessage(ex, Me)
        End Try
    End Sub


End Class
