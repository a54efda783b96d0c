' Loads one client's header record and bank accounts into this form. getldbankdetails fetches the
' client row, fills and locks the header controls, and keeps client fields in form-level
' variables. It then loads the multi-firm and configuration bank details and runs a series of
' getulnoserial lookups. fillgrid uses the client code text and ifacflg that getldbankdetails
' fills, so the client is loaded first; it then shows one bank code's rows and, for configured
' clients, adds penny-drop verification results to each row. Option Compare Text makes the "OK"
' and status comparisons below case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraBars

Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.CompilerServices
Imports TORVEDOR
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Mask
Imports System.DirectoryServices
Imports Renci.SshNet
Imports ekyc


Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Form-level client state filled by getldbankdetails and read by later loads, such as ifacflg
    ''' in fillgrid.
    ''' </summary>
    Dim cltcode As String
    Dim clntsrno As Integer
    Dim trdAC As String
    Dim clntname As String
    Dim applno As Integer
    Dim ifacflg As String
    Dim objClient As clsClientMaster

    ''' <summary>
    ''' Queries the client's basic details in mode 2. When no row comes back, every control and
    ''' field keeps its earlier value. Any exception is shown with ShowErrorMessage and stops the
    ''' remaining steps.
    ''' </summary>
    Private Sub getldbankdetails(ByVal cltcode As String)
        Dim lxml As String = ""
        Dim ldt As New DataTable

        Try
            lxml = objClient.getclientbasicdetails(CcmConnection, 2, cltcode, 0, CcmSchema)
            ldt = getdataset(lxml, CcmSchema)

            If ldt.Rows.Count > 0 Then
                Me.cltcode = cltcode
                ' CInt throws on an empty or non-numeric serial number, so the Catch block skips
                ' everything after this line.
                clntsrno = CInt(ldt.Rows(0).Item(cClntSrNo).ToString)
                ctxtclientcode.Text = ldt.Rows(0).Item(cClntCd).ToString
                ctxtClientName.Text = ldt.Rows(0).Item(clntNa).ToString
                leAcType.EditValue = ldt.Rows(0).Item(AcType)

                ' Locks the identity controls once they are filled, so the code, name and account
                ' type stay as loaded.
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                leAcType.Enabled = False
                chkTransmittoDP.Checked = True

                ' applno takes the same AcType column that leAcType shows, implicitly converted to
                ' Integer. A non-numeric value throws here.
                applno = ldt.Rows(0).Item(AcType)
                ifacflg = ldt.Rows(0).Item(IntFacFlg).ToString.Trim
                barStaticItemfrmInwardDate.Caption = ldt.Rows(0).Item(FrmInwDt)
                clntname = ldt.Rows(0).Item("clntname").ToString.Trim
                trdAC = ldt.Rows(0).Item("trdac").ToString.Trim

                ctxtLdCode.Text = Trim(ldt.Rows(0).Item(LdCode).ToString)
                ctxtCdslBoId.Text = Trim(ldt.Rows(0).Item(CDSLBoid).ToString)
                ctxtNsdlBoId.Text = Trim(ldt.Rows(0).Item(NsdlBoId).ToString)
                cTxtLdStatus.Text = Trim(ldt.Rows(0).Item(LdCltStatus).ToString)
                cTxtCdslStatus.Text = Trim(ldt.Rows(0).Item(CdslCltStatus).ToString)
                cTxtNsdlStatus.Text = Trim(ldt.Rows(0).Item(NsdlCltStatus).ToString)
                stbarstatus.Caption = Trim(ldt.Rows(0).Item(LdClientStatus).ToString)


                ' Must run before the DataSource check below, because that check reads the
                ' multi-firm grid this call fills.
                getmultifirmbankdetails(clntsrno)

                getconflagbankdetails()


                ' These six lookups run for every client that was found, whatever the multi-firm
                ' result.
                getulnoserial("ClientBank Detail1", ifacflg, "CLIENT")
                getulnoserial("CLNTSRNO", "ACTYPE", "CLIENT")
                getulnoserial(Constappno, ifacflg, "CLIENT")
                getulnoserial(Constclsrno, ifacflg, "CLIENT")
                getulnoserial("ClientBank Detail2", ifacflg, "CLIENT")
                getulnoserial("TRDAC", "ACTYPE", "CLIENT")

                ' The four PARTICULARS/FROM lookups run only when the multi-firm view has a data
                ' source. Otherwise the MF bank grid is emptied.
                If Not IsNothing(grVwMultifirmDetails.DataSource) Then
                    getulnoserial("PARTICULARS", ClientParticulars, "CLIENT")
                    getulnoserial("FROMTABLE", ClientParticulars, "CLIENT")
                    getulnoserial("FROMkey1", ClientParticulars, "CLIENT")
                    getulnoserial("FROMkey2", "ACTYPE", "CLIENT")
                Else
                    grConMFBankDetails.DataSource = Nothing
                End If
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the bank rows for bank code Zbnkcd and copies the first row into the editors.
    ''' Configured clients also get verification columns per row. Last, it reads the related client
    ''' id from a second query.
    ''' </summary>
    Private Sub fillgrid(ByVal Zbnkcd As Integer)
        Dim dt As New DataTable
        Dim lxml As String
        Dim clcon As New clientlevel.Cliole
        Dim penny As New ekycdata
        Dim i As Integer = grVwldbankdetails.FocusedRowHandle

        ' Continues only when the connection result starts with "OK". Otherwise it shows a message
        ' and leaves the grid untouched.
        Dim cDbconnect As String = clcon.CCMInitconnection(CcmDbSource(0), CcmDbUser, CcmDbCredential)
        If cDbconnect.Substring(0, 2) <> "OK" Then
            MsgBox("Database connection failure")
            Exit Sub
        End If

        ' Cleared before the query, so an empty or failed fetch leaves no rows from an earlier
        ' bank code.
        grConldbankdetails.DataSource = Nothing

        formmaxcolumn()

        Try

            ' Configured clients are queried in mode 4, and every other status in mode 1. Both
            ' modes use the same client code, bank code and flag.
            Select Case CLIENTCONFIGSTATUS
                Case CStr(ClientStatus.ClientConfigured)
                    lxml = objClient.getLDBankdetails(CcmConnection, 4, ctxtclientcode.Text, Zbnkcd, ifacflg, CcmSchema)
                Case Else
                    lxml = objClient.getLDBankdetails(CcmConnection, 1, ctxtclientcode.Text, Zbnkcd, ifacflg, CcmSchema)

            End Select

            dt = getdataset(lxml, CcmSchema)
            If dt.Rows.Count > 0 Then
                grConldbankdetails.DataSource = dt
                grVwldbankdetails.OptionsBehavior.Editable = False
                ' Row handle 0 is the first row the view shows after binding, so the editors
                ' mirror the top grid row.
                leldBankName.EditValue = grVwldbankdetails.GetRowCellValue(0, bnknam).ToString
                leldBankName.Text = grVwldbankdetails.GetRowCellValue(0, "bankname").ToString
                leldbankactype.EditValue = grVwldbankdetails.GetRowCellValue(0, "bactyp").ToString
                leldbankactype.Text = grVwldbankdetails.GetRowCellValue(0, "bactyp").ToString
                leldbankpoaflag.EditValue = grVwldbankdetails.GetRowCellValue(0, "bpoaflg").ToString
                leldbankpoaflag.Text = grVwldbankdetails.GetRowCellValue(0, "bpoaflg").ToString

                leldproddesc.EditValue = (grVwldbankdetails.GetRowCellValue(0, "proddesc"))
                leldproddesc.Text = (grVwldbankdetails.GetRowCellValue(0, "proddesc"))
                leldbankdefaultmode.EditValue = grVwldbankdetails.GetRowCellValue(0, BnkDefMode).ToString.Trim
                leldbankdefaultmode.Text = grVwldbankdetails.GetRowCellValue(0, BnkDefMode).ToString.Trim

                ctxtldbankacno.Text = grVwldbankdetails.GetRowCellValue(0, bnkacnum).ToString
                ctxtldbrcode.Text = grVwldbankdetails.GetRowCellValue(0, "brnanchcd").ToString
                ctxtldbankmicr.Text = grVwldbankdetails.GetRowCellValue(0, "micrcode").ToString
                CtxtClientNameasprBank.Text = grVwldbankdetails.GetRowCellValue(0, "clntnamebnk").ToString
                leldbankstatus.EditValue = grVwldbankdetails.GetRowCellValue(0, "status").ToString.Trim
                leldbankstatus.Text = grVwldbankdetails.GetRowCellValue(0, "status").ToString.Trim
                ctxtldmbankupiid.Text = grVwldbankdetails.GetRowCellValue(0, UPIID).ToString
                leOptofUPI.EditValue = grVwldbankdetails.GetRowCellValue(0, "OptedUPI").ToString
                leOptofUPI.Text = grVwldbankdetails.GetRowCellValue(0, "OptedUPI").ToString

                Dim def_upi_status As String = grVwldbankdetails.GetRowCellValue(0, "def_upi").ToString.Trim
                Dim def_upi_id As String = grVwldbankdetails.GetRowCellValue(0, "OptedUPI").ToString.Trim

            End If


            ' The loop writes into the grid row handle that the view maps to DataTable index i.
            If CLIENTCONFIGSTATUS = CStr(ClientStatus.ClientConfigured) Then

                ' For 3 bank rows this reconnects 3 times and runs 3 lookups. If any reconnect
                ' fails, the method exits and rows already annotated keep their values.
                For i = 0 To dt.Rows.Count - 1

                    Dim cVal As String
                    cVal = dt.Rows(i).Item("bnkacnum").ToString
                    Dim prodty As String
                    prodty = dt.Rows(i).Item("prodtyp").ToString
                    Dim cConstr As Object
                    cConstr = ldconnectionstring()
                    ' This connects to the tcSql source, which is not the CcmDbSource checked at
                    ' the top.
                    cDbconnect = clcon.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
                    If cDbconnect.Substring(0, 2) <> "OK" Then
                        MsgBox("Database connection failure")
                        Exit Sub
                    End If
                    ' Looks up verification history by trimmed account number and product type.
                    ' Only the first returned row is used, filling REFCODE, vdate and vstatus into
                    ' three grid columns.
                    Dim count As DataTable = penny.getPennydropcount(clcon, cVal.Trim, prodty.Trim, True, "")

                    If count.Rows.Count > 0 Then
                        Dim rowHandle As Integer = grVwldbankdetails.GetRowHandle(i)
                        grVwldbankdetails.SetRowCellValue(rowHandle, "No of Verification", count.Rows(0).Item("REFCODE"))
                        grVwldbankdetails.SetRowCellValue(rowHandle, "VDATE", count.Rows(0).Item("vdate"))
                        grVwldbankdetails.SetRowCellValue(rowHandle, "Last Status for Verification", count.Rows(0).Item("vstatus"))
                    End If
                Next

            End If

            ' A separate mode 2 query reuses dt. ctxtRelId changes only when it returns a row, and
            ' otherwise keeps its earlier text.
            lxml = objClient.getLDBankdetails(CcmConnection, 2, ctxtclientcode.Text, Zbnkcd, ifacflg, CcmSchema)
            dt = getdataset(lxml, CcmSchema)
            If dt.Rows.Count > 0 Then
                ctxtRelId.Text = dt.Rows(0).Item(ReqClntId).ToString
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
