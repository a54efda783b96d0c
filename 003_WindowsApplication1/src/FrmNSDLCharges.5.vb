' Loads NSDL charge data into the form's controls. Each routine asks objnsdlnew.getNSDLCharges for
' a query string, passing a numeric mode from 2 to 6, and then runs that string against
' General.DBConn through General.fillDatatable or General.CreateLookUpEdit. fillDp, getmaincode,
' fillDisplayNew and fillCharges fill the lookup, the cat field, the navigator and the grid.
' FillDetails loads one record into the edit controls using mode 3, the shared ischargesupdated
' flag and an AMC value. Every routine catches exceptions and logs them through
' General.writeErrorLog instead of rethrowing.
Option Compare Text
Imports CCMService.Entity
Imports TORVEDOR
Imports LdSchil
Partial Public Class FrmNSDLCharges
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' This field is never created here, so it must be assigned before any fill routine runs;
    ''' otherwise each call throws, and the only trace is a log entry.
    ''' </summary>
    Dim objnsdlnew As clsNSDLmasterdetails
    Dim dtvalue As DataTable
    Dim dtgrid As DataTable
    Dim cat As String
    ''' <summary>
    ''' FillDetails sends this flag to the mode 3 query and clears it after a successful load, so it
    ''' affects only the next detail fetch.
    ''' </summary>
    Dim ischargesupdated As Boolean
    ''' <summary>
    ''' fillCharges sets this editor's mask, so it must also be assigned before fillCharges is
    ''' called.
    ''' </summary>
    Dim risupdated As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private Sub fillDp()
        Try
            Dim strdp As String = ""
            strdp = objnsdlnew.getNSDLCharges(General.EnumUserAction.View, 2, "", True, 0, "", General.DBConn)
            ' The lookup is built from the mode 2 query and the first entry of General.usercdas.
            ' ValueMember and DisplayMember are then both set to DPId, so the control shows the
            ' same id it returns.
            Dim strResult As String = General.CreateLookUpEdit(leDP, strdp, General.EnumEditType.DpId, General.EnumEditMultiType.Name, General.usercdas(0), Nothing, General.DBConn)
            leDP.Properties.ValueMember = "DPId"
            leDP.Properties.DisplayMember = "DPId"
        Catch ex As Exception
            General.writeErrorLog(ex, Me)
        End Try
    End Sub
    Private Sub getmaincode()
        Try
            Dim maincode As String
            Dim strdpname As String = ""
            Dim dtnew As New DataTable
            maincode = ""

            maincode = objnsdlnew.getNSDLCharges(General.EnumUserAction.View, 4, "", True, 0, "", General.DBConn)
            dtnew = General.fillDatatable(maincode, General.DBConn)
            ' Only the first row's findcharges value is read; an empty result leaves cat holding
            ' its previous value.
            If dtnew.Rows.Count > 0 Then
                cat = dtnew.Rows(0)("findcharges").ToString
            End If
        Catch ex As Exception
            General.writeErrorLog(ex, Me)
        End Try
    End Sub
    Private Sub fillDisplayNew()
        Try
            Dim strfillDisplay As String = ""
            Dim strfillCharges As String = ""
            strfillDisplay = objnsdlnew.getNSDLCharges(General.EnumUserAction.View, 5, "", True, 0, "", General.DBConn)
            dtvalue = General.fillDatatable(strfillDisplay, General.DBConn)
            ' The navigator is bound directly to dtvalue, so it reflects whatever rows that table
            ' holds.
            dnFillDisplay.DataSource = dtvalue

        Catch ex As Exception
            General.writeErrorLog(ex, Me)
        End Try
    End Sub
    Private Sub fillCharges()
        Try
            Dim strfillCharges As String = ""
            Dim strfillDisplay As String = ""
            ' The field is cleared first, so if the query fails dtgrid ends up Nothing rather than
            ' holding the earlier table.
            dtgrid = Nothing
            strfillCharges = objnsdlnew.getNSDLCharges(General.EnumUserAction.View, 6, "", True, 0, "", General.DBConn)
            dtgrid = General.fillDatatable(strfillCharges, General.DBConn)
            risupdated.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ' When the query returns no rows, the grid keeps its previous data source and column
            ' layout.
            If dtgrid.Rows.Count > 0 Then
                gcCharges.DataSource = dtgrid.DefaultView
                With grvwCharges
                    ' The grid is read-only. The "n2" formats below show two decimals with group
                    ' separators, so 1234.5 displays as 1,234.50 under an English culture.
                    .OptionsBehavior.Editable = False
                    .Columns("cNs_Code00").Visible = False
                    .Columns("cDesc01").Width = 280
                    .Columns("cFromDate01").Width = 100
                    .Columns("cToDate01").Width = 100
                    .Columns("cRateNsdl01").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("cRateNsdl01").DisplayFormat.FormatString = "n2"
                    .Columns("cMinRate01").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("cMinRate01").DisplayFormat.FormatString = "n2"
                    .Columns("cMaxRate01").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("cMaxRate01").DisplayFormat.FormatString = "n2"
                    .Columns("cCustValue01").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("cCustValue01").DisplayFormat.FormatString = "n2"
                    .Columns("cServValue01").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("cServValue01").DisplayFormat.FormatString = "n2"
                    .Columns("nChgAMC01").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("nChgAMC01").DisplayFormat.FormatString = "n2"
                    .Columns("cTotValue01").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("cTotValue01").DisplayFormat.FormatString = "n2"
                End With
            End If
        Catch ex As Exception
            General.writeErrorLog(ex, Me)
        End Try
    End Sub
    Private Sub FillDetails(ByVal strid As String, ByVal iAMC As Integer)
        Try
            Dim strdisplay As String = ""
            Dim strfillCharges As String = ""

            strdisplay = objnsdlnew.getNSDLCharges(General.EnumUserAction.View, 3, strid, ischargesupdated, iAMC, "", General.DBConn)
            Dim dtvalues As DataTable = General.fillDatatable(strdisplay, General.DBConn)
            If dtvalues.Rows.Count > 0 Then
                ' EditValue and Text both receive the trimmed id, so the lookup's selection and
                ' its shown text match.
                leDP.EditValue = dtvalues.Rows(0)("cDp_Id00").ToString.Trim
                leDP.Text = dtvalues.Rows(0)("cDp_Id00").ToString.Trim
                ctxtMainCode.Text = dtvalues.Rows(0)("cNs_Mcode00").ToString
                ctxtDesc.Text = dtvalues.Rows(0)("cDesc01").ToString
                leAMC.EditValue = dtvalues.Rows(0)("nAMC01").ToString
                ctxtOperator.Text = dtvalues.Rows(0)("cOperator00").ToString
                ' Any value other than "F", such as "T", checks the box. Under Option Compare
                ' Text, a lowercase "f" also leaves it unchecked.
                If dtvalues.Rows(0)("cAMCcharge01") = "F" Then
                    chkDefault.Checked = False
                Else
                    chkDefault.Checked = True
                End If
                If dtvalues.Rows(0)("nIsAMC01") = "F" Then
                    chkAMC.Checked = False
                Else
                    chkAMC.Checked = True
                End If
            End If
            ' This reset runs only after a successful load; if an exception occurs, the flag keeps
            ' its value.
            ischargesupdated = False
        Catch ex As Exception
            General.writeErrorLog(ex, Me)
        End Try
    End Sub

End Class
