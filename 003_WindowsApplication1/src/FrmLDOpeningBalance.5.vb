' Drives a ledger opening-balance form: lookups fill the branch, currency, firm and Dr/Cr editors,
' and the refresh button loads balances for the chosen filters into the grid, then unlocks
' editing, saving, printing and finding. Every query string comes from
' moLdmasterdetails.getLdOpeningBalance or getALLFirmnumber with a numeric mode, and runs through
' gfFillDatatable or gfGetDataTable on the shared connection objects. The form uses mode 1 for
' balances, 3 for Dr/Cr names, 4 for branches, 5 for currencies and 6 for upload settings. Most
' methods catch their own exceptions and log them with ErrorToLog, so a failed load leaves the
' control as it was. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR

Partial Public Class FrmLDOpeningBalance
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Query builder used by every loader here, so it must be assigned before any of them runs, or
    ''' each call fails and is only logged.
    ''' </summary>
    Dim moLdmasterdetails As TORVEDOR.clsLdmasterdetails

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' The form closes only on Yes; then it sets mbClose and re-enables the main menu entries,
        ' while No leaves the form and menu untouched.
        If XtraMessageBox.Show(CCMModuleLDMaster, CCMCaptionClose, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mbClose = True
            With mofrmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuOpeningBalance.Enabled = True
            End With
            Me.Close()
        End If
    End Sub
    Private Sub BtnRefresh1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh1.Click

        Try
            Dim lcSQLString As String = ""
            Dim lcErrorField As String = ""
            ' Mode 1 filters by the currency, the branch text and the firm serial numbers held in
            ' ChkcmbFirm.EditValue.
            lcSQLString = moLdmasterdetails.getLdOpeningBalance(moChitUser.CompCode, 1, leexchange.EditValue, Me.LeBranch.Text, Me.ChkcmbFirm.EditValue, gcFinyear)

            Dim loDt As New DataTable
            loDt = gfFillDatatable(lcSQLString, moDapt, mocon, moCommand(0), lcErrorField, gcFinyear)
            ' With no rows, the grid keeps its previous data and the buttons keep their previous
            ' state.
            If loDt.Rows.Count > 0 Then
                grConOpeningBalance.DataSource = loDt
                BtnPrinter.Enabled = True
                BtnSave.Enabled = True
                BtnFind.Enabled = True

                ' Only the debit and credit amount columns are opened for editing.
                grVwOpeningBalance.Columns("Fm_Dramount").OptionsColumn.AllowEdit = True
                grVwOpeningBalance.Columns("Fm_Cramount").OptionsColumn.AllowEdit = True

            Else
                XtraMessageBox.Show("No Record Found.", "Information", MessageBoxButtons.OK)
            End If

        Catch EX As Exception
            ErrorToLog(EX, Me)
        End Try
    End Sub
    Private Sub getCrDrNature()
        Try
            Dim lcSQLString As String = ""
            Dim lcErrorField As String = ""


            ' Mode 3 ignores the filter arguments and only needs the company code and financial
            ' year.
            lcSQLString = moLdmasterdetails.getLdOpeningBalance(moChitUser.CompCode, 3, "", "", "", gcFinyear)

            Dim loDt As New DataTable

            loDt = gfFillDatatable(lcSQLString, moDapt, mocon, moCommand(0), lcErrorField, gcFinyear)
            With RepositoryDrCr
                .DataSource = loDt
                .DisplayMember = "crdrname"
                ' The name is both shown and stored, so a cell using this editor holds the Dr/Cr
                ' name text.
                .ValueMember = "crdrname"
            End With
            grVwOpeningBalance.Columns("Fm_Cramount").ColumnEdit = RepositoryDrCr
        Catch EX As Exception
            Call ErrorToLog(EX, Me)
        End Try

    End Sub
    Private Sub getbranchslno()
        Try
            Dim lcSQLString As String = ""
            Dim lcErrorField As String = ""


            lcSQLString = moLdmasterdetails.getLdOpeningBalance(moChitUser.CompCode, 4, "", "", "", gcFinyear)

            Dim loDt As New DataTable

            loDt = gfFillDatatable(lcSQLString, moDapt, mocon, moCommand(0), lcErrorField, gcFinyear)
            With LeBranch
                With .Properties
                    .DataSource = loDt
                    .DisplayMember = "BRANCHNAME"
                    .ValueMember = "BRANCHNAME"
                End With
                .Text = loDt.Rows(1).Item("BRANCHNAME").ToString
            End With
        Catch EX As Exception
            Call ErrorToLog(EX, Me)
        End Try

    End Sub
    Private Sub getExchangeName()
        Try
            Dim lcSQLString As String = ""
            Dim lcErrorField As String = ""

            lcSQLString = moLdmasterdetails.getLdOpeningBalance(moChitUser.CompCode, 5, "", "", "", gcFinyear)

            ' The result goes into the moDtExchange field instead of a local table, so the
            ' currency list outlives this method.
            moDtExchange = gfFillDatatable(lcSQLString, moDapt, mocon, moCommand(0), lcErrorField, gcFinyear)

            With leexchange
                With .Properties
                    .DataSource = moDtExchange
                    .DisplayMember = "crncyname"
                    .ValueMember = "crncyname"
                End With
                .Text = moDtExchange.Rows(1).Item("crncyname").ToString
            End With
        Catch ex As Exception
            Call ErrorToLog(ex, Me)
        End Try

    End Sub

    Private Sub setMaskRepositoryItems()
        Try

            With RepositoryOpeningBal
                ' With a numeric mask of f2 used as the display format too, 1234.5 is shown as
                ' 1234.50 both while editing and at rest.
                .Mask.EditMask = "f2"
                .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
                .Mask.UseMaskAsDisplayFormat = True
                .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            End With

            grVwOpeningBalance.Columns("Fm_Dramount").ColumnEdit = RepositoryOpeningBal

        Catch ex As Exception
            Call ErrorToLog(ex, Me)
        End Try

    End Sub

    Private Sub GetALLFirmnumber()
        Try
            Dim lcSQLString As String = ""
            Dim lcErrorField As String = ""
            Dim loDt As New DataTable

            lcSQLString = moLdmasterdetails.getALLFirmnumber(moChitUser.CompCode, 1, gcFinyear)

            loDt = gfFillDatatable(lcSQLString, moDapt, mocon, moCommand(0), lcErrorField, gcFinyear)

            With ChkcmbFirm
                With .Properties
                    .DataSource = loDt
                    .DisplayMember = "Firm"
                    ' The value member is the serial number, so EditValue carries serial numbers
                    ' into the refresh query while Text shows firm names.
                    .ValueMember = "branchslno"
                End With
                ' Defaults to the first firm; an empty result throws here and is only logged.
                .EditValue = loDt.Rows(0).Item("branchslno").ToString
                .Text = loDt.Rows(0).Item("Firm").ToString
            End With
        Catch ex As Exception
            Call ErrorToLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the file is sent over SFTP, when mode 6 yields a settings row, or is
    ''' copied into CCMImageFolderPathServers otherwise. It returns False on a missing file, a
    ''' missing server folder, a failed transfer or any exception.
    ''' </summary>
    Private Function setCoverPhotoToServer(ByVal cFileNname As String, ByVal efrmObj As DevExpress.XtraEditors.XtraForm) As Boolean
        Dim ofileinfo As New FileInfo(cFileNname)
        If ofileinfo.Exists = False Then
            Dim dlgbox As DialogResult = gfShowMessage("Logo File Not Found.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, efrmObj)
            Return False
        End If
        Dim xHostName, xPort, xUsername, xPassword As String
        xHostName = "" : xPort = "" : xUsername = "" : xPassword = ""

        ' The query is built outside the Try, so an exception here reaches the caller instead of
        ' returning False.
        Dim cSQLString As String = moLdmasterdetails.getLdOpeningBalance(moChitUser.CompCode, 6, "", "", "", gcFinyear)

        Try


            Dim odt As DataTable = gfGetDataTable(cSQLString, gcFinyear)
            If odt IsNot Nothing AndAlso odt.Rows.Count <> 0 Then

                xHostName = odt.Rows(0).Item("hostname").ToString.Trim
                xUsername = odt.Rows(0).Item("username").ToString.Trim
                xPassword = odt.Rows(0).Item("password").ToString.Trim
                xPort = odt.Rows(0).Item("portnumber").ToString()
                ' CInt on the untrimmed port text throws for a non-numeric value, which the Catch
                ' turns into False.
                If CCMFileToSFTP(cFileNname, xHostName, xUsername, xPassword, CInt(xPort), Nothing) = False Then Return False
            Else
                Dim ooDirectoryInfo As New DirectoryInfo(CCMImageFolderPathServers)
                If ooDirectoryInfo.Exists = False Then
                    Dim dlgbox As DialogResult = gfShowMessage("Table Not Exists Image Directory Info Path Not Found.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, efrmObj)
                    Return False
                End If
                Dim xserverpathimage As String = CCMImageFolderPathServers & "\" & ofileinfo.Name

                If IO.File.Exists(xserverpathimage) = True Then
                    ' Deleting first is needed because File.Copy without the overwrite flag throws
                    ' when the target exists.
                    IO.File.Delete(xserverpathimage)
                End If
                ' The copy reads the file name from CCMImageFolderPath, not from the full
                ' cFileNname path.
                IO.File.Copy(CCMImageFolderPath & "\" & ofileinfo.Name, CCMImageFolderPathServers & "\" & ofileinfo.Name)
            End If

            Return True
        Catch ex As Exception
            ErrorToLog(ex, Nothing)
            Return False
        End Try

    End Function


End Class
