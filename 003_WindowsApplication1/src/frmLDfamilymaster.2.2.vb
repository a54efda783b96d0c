' Code-behind for a family master form, which reads family account records from Oracle tables
' reached over the CMLDLINK database link and shows them. FillDNFillDisplay loads every family
' account into one DataTable and binds its view to both a navigator and a grid. DisplayRecords
' loads one family's details into the editors, then loads that family's segment activations into a
' second grid. The segment query filters on the firm number that the first query has just placed
' in leldfirmname, so the two queries must run in that order. Errors in either method go to
' CatchOperations with this form.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils


Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private moLDToolBar As New LDToolBar
    Private moDataTable As New DataTable
    Private moExcelExp As New DataTable
    Private moViewGfrid As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private lnFirmnumber As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Runs after InitializeComponent and puts new instances into the fields, replacing those made
    ''' by the field initializers.
    ''' </summary>
    Private Sub OnInitialise()
        moLDToolBar = New LDToolBar
        moDataTable = New DataTable
        moExcelExp = New DataTable
        moViewGfrid = New DataTable
        moLdcommFunc = New LDcommonFunctions
        moccmToolTip = New CCMToolTipCtrl
    End Sub

#Region "Form Section"

    'Functions
    Private Sub FillDNFillDisplay()
        ' Every row of famaccts is fetched, with no filter or ordering. With zero rows the
        ' controls keep whatever they were bound to before, even though moDataTable has been
        ' replaced.
        Try
            Dim lcERRSTR As String = ""
            Dim lcSTR As String = " Select OOWNCODE, " &
                    "FIBSACCT, " &
                    "ADDRESS1, " &
                    "ADDRESS2, " &
                    "ADDRESS3, " &
                    "CITY, " &
                    " PINCODE, " &
                    "COUNTRY, " &
                    "BRCODE, " &
                    "CSTATE, " &
                    "CINTERESTCODE, " &
                    "COMGEOACRONYM, " &
                    "NINSTFAMILY, " &
                    " CMOBILENO, " &
                    "FIRMNUMBER from ldbo.famaccts@cmldlink "
            moDataTable = LD_DataTable(lcSTR, gcUserId, gcUserPass, gcDataString(0), lcERRSTR)
            ' If LD_DataTable returns Nothing, reading Rows raises an exception, which the Catch
            ' below passes to CatchOperations.
            If moDataTable.Rows.Count > 0 Then
                ' Both controls read the same DataView, so a sort or filter applied to that view
                ' shows in both.
                DNFillDisplay.DataSource = moDataTable.DefaultView
                grConfamily.DataSource = moDataTable.DefaultView
                ' Turning off auto width lets columns keep their own widths instead of being
                ' squeezed to fit, so a wide grid scrolls sideways.
                grVwfamily.OptionsView.ColumnAutoWidth = False
                SetGridFeatures(grVwfamily)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Quotes in each argument are doubled before being put in the SQL, so a code of O'NEIL becomes
    ''' 'O''NEIL'. When pcFirmNo is Nothing, any firm matches. An empty string is not Nothing, so it
    ''' adds the filter FIRMNUMBER = ''.
    ''' </summary>
    Private Sub DisplayRecords(ByVal pcFamilyCode As String, Optional ByVal pcFirmNo As String = Nothing)
        Try
            Dim lcSTR As String = String.Empty
            Dim lcERRSTR As String = String.Empty
            Dim loDataTable1 As DataTable
            Dim loDataTable2 As DataTable

            ' The joins drop any family whose firm number has no TBLFIRMCREATION row, or whose
            ' branch code and firm number have no BRANCHHO row. In that case no row comes back and
            ' the editors keep their earlier values. FIRMNUMBER is renamed CFIRMNUMBER in the
            ' result.
            lcSTR = " Select FAMACCTS.OOWNCODE, " & _
            "FAMACCTS.FIBSACCT, " & _
            "FAMACCTS.ADDRESS1, " & _
            "FAMACCTS.ADDRESS2, " & _
            "FAMACCTS.ADDRESS3, " & _
            "FAMACCTS.CITY, " & _
            " FAMACCTS.PINCODE, " & _
            "FAMACCTS.COUNTRY, " & _
            "FAMACCTS.BRCODE, " & _
            "FAMACCTS.CSTATE, " & _
            "FAMACCTS.CINTERESTCODE, " & _
            "FAMACCTS.COMGEOACRONYM, " & _
            " FAMACCTS.NINSTFAMILY, " & _
            "FAMACCTS.CMOBILENO, " & _
            "FAMACCTS.FIRMNUMBER as ""CFIRMNUMBER"", " & _
            "FAMACCTS.NBLOCKONLY, " & _
            "FAMACCTS.NOMGEOCTM, " & _
            " LDBO.TBLFIRMCREATION.CFIRMNAME," & _
            "LDBO.BRANCHHO.BRANCHNAME," & _
            "FAMACCTS.CATLASID," & _
            "FAMACCTS.CCOUNTRYOFDOMICLE," & _
            "FAMACCTS.NOPTOUTFLAG," & _
            "FAMACCTS.CEMAIL,FAMACCTS.FAX , " & _
            "FAMACCTS.NACTIVE, " & _
            "FAMACCTS.CSTATUSTYPE, " & _
            "FAMACCTS.CBROKPAIDACCT, " & _
            "FAMACCTS.CFUNDEPOSITACCT, " & _
            "FAMACCTS.CSHAREDEPOSITACCT, " & _
            " FAMACCTS.CMASTERFRANCHISE, " & _
            "FAMACCTS.CGSTNO, " & _
            "FAMACCTS.CREMARKS, " & _
            "FAMACCTS.DOPENINGDATE, " & _
            "FAMACCTS.DCLOSEDATE " & _
            " FROM LDBO.FAMACCTS@CMLDLINK, " & _
            "LDBO.TBLFIRMCREATION@CMLDLINK,ldbo.branchho@cmldlink " & _
            " WHERE LDBO.FAMACCTS.OOWNCODE='" & Replace(pcFamilyCode, "'", "''") & "' " & _
            " AND LDBO.FAMACCTS.FIRMNUMBER=TBLFIRMCREATION.CUSERFIRMCODE " & _
            " AND LDBO.FAMACCTS.BRCODE=LDBO.BRANCHHO.BRANCHCODE " & _
            " AND LDBO.FAMACCTS.FIRMNUMBER=LDBO.BRANCHHO.FIRMNUMBER "

            If Not pcFirmNo Is Nothing Then
                lcSTR = lcSTR & " and FAMACCTS.FIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' "
            End If

            loDataTable1 = LD_DataTable(lcSTR, gcUserId, gcUserPass, gcDataString(0), lcERRSTR)

            If Not loDataTable1 Is Nothing Then
                If loDataTable1.Rows.Count > 0 Then
                    ' Only row 0 is shown. With no firm filter and a family code present in
                    ' several firms, which firm is shown is not fixed, because the query has no
                    ' ORDER BY.
                    ctxtfamilycode.Text = loDataTable1.Rows(0)("OOWNCODE").ToString
                    ctxtfamilyname.Text = loDataTable1.Rows(0)("FIBSACCT").ToString
                    ctxtfamilyadd1.Text = loDataTable1.Rows(0)("ADDRESS1").ToString
                    ctxtfamilyadd2.Text = loDataTable1.Rows(0)("ADDRESS2").ToString
                    ctxtfamilyadd3.Text = loDataTable1.Rows(0)("ADDRESS3").ToString
                    ctxtfamilycity.Text = loDataTable1.Rows(0)("CITY").ToString
                    ntxtfamilypin.Text = loDataTable1.Rows(0)("PINCODE").ToString
                    ctxtfamilycountry.Text = loDataTable1.Rows(0)("COUNTRY").ToString
                    ctxtfamilystate.Text = loDataTable1.Rows(0)("CSTATE").ToString
                    ctxtfamilyinterestac.Text = loDataTable1.Rows(0)("CINTERESTCODE").ToString
                    ctxtfamilyomgeoacronym.Text = loDataTable1.Rows(0)("COMGEOACRONYM").ToString
                    ' Any non-zero value checks the box. The column text is compared as a number,
                    ' and Val reads a null column as 0.
                    If Val(loDataTable1.Rows(0)("NINSTFAMILY").ToString) = 0 Then
                        chkinstitution.CheckState = CheckState.Unchecked
                    Else
                        chkinstitution.CheckState = CheckState.Checked
                    End If
                    leldfirmname.Text = loDataTable1.Rows(0)("CFIRMNAME").ToString.Trim()
                    ' This EditValue supplies the firm number for the segment query below, so the
                    ' segments shown always belong to the firm of the row displayed.
                    leldfirmname.EditValue = loDataTable1.Rows(0)("CFIRMNUMBER").ToString()
                    lebranchcode.EditValue = loDataTable1.Rows(0)("BRCODE").ToString()
                    lebranchcode.Text = loDataTable1.Rows(0)("BRCODE").ToString()
                    ' Val returns a number that is converted to the CheckState enum, so 0 or a
                    ' null gives Unchecked, 1 gives Checked and 2 gives Indeterminate.
                    chkblockfamily.CheckState = Val(loDataTable1.Rows(0)("NBLOCKONLY").ToString())
                    chkomgeoctm.CheckState = Val(loDataTable1.Rows(0)("NOMGEOCTM").ToString())
                    ctxtAtlasID.Text = loDataTable1.Rows(0)("CATLASID").ToString()
                    leDomocile.EditValue = loDataTable1.Rows(0)("CCOUNTRYOFDOMICLE").ToString()
                    chkOPTOutflag.CheckState = Val(loDataTable1.Rows(0)("NOPTOUTFLAG").ToString())
                    ctxtEmailID.Text = loDataTable1.Rows(0)("CEMAIL").ToString()
                    ctxtFaxnumber.Text = loDataTable1.Rows(0)("FAX").ToString()

                    ' Unlike the flags above, NACTIVE is mapped to only two states: any non-zero
                    ' value checks the box.
                    If Val(loDataTable1.Rows(0)("NACTIVE").ToString) = 0 Then
                        chkActive.CheckState = CheckState.Unchecked
                    Else
                        chkActive.CheckState = CheckState.Checked
                    End If
                    leStatusType.EditValue = loDataTable1.Rows(0)("CSTATUSTYPE").ToString.Trim()
                    leStatusType.Text = loDataTable1.Rows(0)("CSTATUSTYPE").ToString.Trim()
                    ctxtBrokPaidAc.Text = loDataTable1.Rows(0)("CBROKPAIDACCT").ToString
                    ctxtFundDepositAc.Text = loDataTable1.Rows(0)("CFUNDEPOSITACCT").ToString
                    ctxtSharedDepositAc.Text = loDataTable1.Rows(0)("CSHAREDEPOSITACCT").ToString
                    ctxtMasterFranchise.Text = loDataTable1.Rows(0)("CMASTERFRANCHISE").ToString
                    ctxtGSTno.Text = loDataTable1.Rows(0)("CGSTNO").ToString
                    ctxtRemark.Text = loDataTable1.Rows(0)("CREMARKS").ToString
                    ' A date column converts to text in the current culture's format, and a null
                    ' date gives empty text.
                    dtOpeningDate.Text = loDataTable1.Rows(0)("DOPENINGDATE").ToString
                    dtClosingDate.Text = loDataTable1.Rows(0)("DCLOSEDATE").ToString

                    ' The segment columns come back under the names CSEGMENTACTIVATED and CFLAG.
                    lcSTR = " SELECT CEXCHANGE, " & _
                    "CSEGMENT as ""CSEGMENTACTIVATED"", " & _
                    "CACTIVATION AS ""CFLAG"", " & _
                    "DAGREEMENTDATE, " & _
                    "DCLOSUREDATE " & _
                    " FROM LDBO.TBLFAMILYSEGMENTACTIVATION@CMLDLINK " & _
                    " WHERE TBLFAMILYSEGMENTACTIVATION.CFAMILYCODE='" & Replace(pcFamilyCode, "'", "''") & "' " & _
                    " AND TBLFAMILYSEGMENTACTIVATION.Cfirmnumber='" & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & "' "

                    loDataTable2 = LD_DataTable(lcSTR, gcUserId, gcUserPass, gcDataString(0), lcERRSTR)

                    ' If the query returns Nothing, the segment grid keeps its previous source.
                    If Not loDataTable2 Is Nothing Then
                        ' With no segment rows the grid is bound to the empty view so it shows nothing.
                        If loDataTable2.Rows.Count > 0 Then
                            grconldsegmentinformation.DataSource = loDataTable2.DefaultView
                            ' SetGridFeatures is applied only when there are segment rows to show.
                            SetGridFeatures(grVwldsegmentinformation)
                        Else
                            grconldsegmentinformation.DataSource = loDataTable2.DefaultView
                        End If
                    End If
                End If
            End If
            ' The grids still hold the DefaultViews, and each view refers to its table, so
            ' clearing these locals does not release the tables on display.
            loDataTable2 = Nothing
            loDataTable1 = Nothing

        Catch ex As Exception
            ' Editors filled before an error keep their new values, so the form may show a mix of
            ' this family and the previous one.
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region 'Form Section End


End Class
