' Fills the bank and POA-category lookup editors on this client-details control and keeps the
' default-bank choice in step with the multi-firm panel of goFrmClientMaster. Each lookup is
' loaded when its editor's handle is created: a SQL string is built, encrypted through
' CommonCryptoEngine.EncryptSql when gnUseEncryptionFlag is 1, and run through fnGet_Ds on
' ConnDB(0). Validating then copies the chosen bank into row 0 of the bank grids. With Option
' Compare Text, string comparisons such as the gcFramework and lcMFFlag checks ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpellChecker
Imports CCMService.Client.Settings
Imports CCMService.Client.Session
Imports CCMService.Common
Imports DevExpress.SpellChecker
Imports DevExpress.Utils.Menu
Imports System.Net.Http
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports System.Security.Cryptography


Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Queries the bank list only while the editor has no DataSource, so a later handle re-creation
    ''' keeps the rows loaded the first time.
    ''' </summary>
    Friend Sub leldbankdefaultmode_HandleCreated(sender As Object, e As EventArgs) Handles leldbankdefaultmode.HandleCreated
        Dim lssql As String = String.Empty
        Dim lcErr_Message As String = String.Empty

        Try
            If leldbankdefaultmode.Properties.DataSource Is Nothing Then
                lssql = lssql & " Select Distinct Bankname From mbank "
                lssql = lssql & " where Statecode <> '00' "
                lssql = lssql & " Order By Bankname "

                ' A random number is appended on a new line before encryption, and the text is
                ' logged before it is encrypted.
                If gnUseEncryptionFlag = 1 Then
                    ' Encrypt the statement
                    loStrongPassword = CStr(Rnd())
                    lssql = lssql & vbCrLf & loStrongPassword
                    Logger.WriteLog(LogCategory.Debug, "lssql= " & lssql)
                    lssql = CommonCryptoEngine.EncryptSql(lssql, "CRYPTO_PASSWORD_PLACEHOLDER")
                End If

                leldbankdefaultmode.Properties.DataSource = fnGet_Ds(lssql, gcActualPassword, gcCryptoPassword, ConnDB(0), lcErr_Message, gnUseEncryptionFlag).DefaultView
                If leldbankdefaultmode.Properties.Columns.Count = 0 Then
                    leldbankdefaultmode.Properties.Columns.Add(New LookUpColumnInfo("Bankname", 20, "Bank Name"))
                End If
                leldbankdefaultmode.Properties.ValueMember = "Bankname"
                leldbankdefaultmode.Properties.DisplayMember = "Bankname"
                leldbankdefaultmode.Properties.ShowPopupShadow = False
                leldbankdefaultmode.Properties.SearchMode = SearchMode.AutoComplete
            End If

            ' When the multi-firm client form is active, the multi-firm default-bank editor gets
            ' the same bank list.
            If gcFramework = "WindowsApplication1.FrmClientMaster_New" Then
                If goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Properties.DataSource Is Nothing Then
                    ' lssql is non-empty only if the block above ran during this call, and then it
                    ' is reused as is, already encrypted when the flag is 1. Otherwise a query is
                    ' built here that has no Order By, so its rows come in whatever order the
                    ' database returns them.
                    If lssql = String.Empty Then
                        lssql = " Select Distinct Bankname From mbank "
                        lssql = lssql & " where Statecode <> '00' "

                        If gnUseEncryptionFlag = 1 Then
                            ' Encrypt the statement
                            loStrongPassword = CStr(Rnd())
                            lssql = lssql & vbCrLf & loStrongPassword
                            Logger.WriteLog(LogCategory.Debug, "lssql= " & lssql)
                            lssql = CommonCryptoEngine.EncryptSql(lssql, "CRYPTO_PASSWORD_PLACEHOLDER")
                        End If
                    End If

                    goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Properties.DataSource = fnGet_Ds(lssql, gcActualPassword, gcCryptoPassword, ConnDB(0), lcErr_Message, gnUseEncryptionFlag).DefaultView
                End If
                ' Unlike the block above, this column and member setup runs even when the
                ' multi-firm DataSource was already filled.
                If goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Properties.Columns.Count = 0 Then
                    goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Properties.Columns.Add(New LookUpColumnInfo("Bankname", 20, "Bank Name"))
                End If
                goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Properties.ValueMember = "Bankname"
                goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Properties.DisplayMember = "Bankname"
                goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Properties.ShowPopupShadow = False
                goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Properties.SearchMode = SearchMode.AutoComplete
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub



    ''' <summary>
    ''' Row 0 of grVwldbankdetails holds the default bank. An empty editor text leaves that cell
    ''' unchanged, while SetRepoGridLookupEdit is still called.
    ''' </summary>
    Private Sub leldbankdefaultmode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldbankdefaultmode.Validating
        Try
            If leldbankdefaultmode.Text <> "" Then
                grVwldbankdetails.SetRowCellValue(0, "Bankname", leldbankdefaultmode.Text)
            End If
            goFrmClientMaster.SetRepoGridLookupEdit("leMFBankdefaultmode", "grvwMFbankdetails", "WindowsApplication1.FrmClientMaster_New", "")

            ' VB's And does not short-circuit, so goFrmClientMaster is read even when gcFramework
            ' does not match. Mirroring happens only when the action came from this control
            ' (lbMFClickedActionFromLDD) and lcMFFlag is not "Save" in any casing.
            If gcFramework = "WindowsApplication1.FrmClientMaster_New" And goFrmClientMaster.lbMFClickedActionFromLDD = True And lcMFFlag <> "Save" Then
                goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.EditValue = leldbankdefaultmode.Text
                goFrmClientMaster.loUsrMultiFirm.leMFBankdefaultmode.Text = leldbankdefaultmode.Text
                goFrmClientMaster.loUsrMultiFirm.grVwMFBankDetails.SetRowCellValue(0, "Bankname", leldbankdefaultmode.Text)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns before the Try when the master form has no client code, so the add-bank form never
    ''' opens without a client.
    ''' </summary>
    Private Sub Btnldnewbank_Click(sender As Object, e As EventArgs) Handles Btnldnewbank.Click
        If goFrmClientMaster.pcClientCode = "" Then
            Exit Sub
        End If
        Try

            ' sender is late-bound. A sender named "BtnldEditBank" opens the form for the firm
            ' chosen in leldfirmname and marks it as not multi-firm. Any other sender uses the
            ' multi-firm default firm and sets mbcalledfrommultifirm to True.
            If sender.name = "BtnldEditBank" Then
                FrmClientAddNewBank.pcDefaultfirm = CStr(leldfirmname.EditValue)
                FrmClientAddNewBank.mbcalledfrommultifirm = False
            Else
                FrmClientAddNewBank.pcDefaultfirm = goFrmClientMaster.pcMFDefaultFirm
                FrmClientAddNewBank.mbcalledfrommultifirm = True
            End If
            ' Both fields are set on FrmClientAddNewBank before Show, which opens it as an MDI
            ' child of dbmainform.
            FrmClientAddNewBank.MdiParent = dbmainform
            FrmClientAddNewBank.Show()

        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub


    Friend Sub leldclientpoacategory_HandleCreated(sender As Object, e As EventArgs) Handles leldclientpoacategory.HandleCreated
        Dim lssql As String = String.Empty
        Dim lcErr_Message As String = String.Empty
        ' Clearing DataSource makes the check below always true, so the category list is queried
        ' again on every handle creation.
        leldclientpoacategory.Properties.DataSource = Nothing
        Try
            If leldclientpoacategory.Properties.DataSource Is Nothing Then
                lssql = String.Empty
                ' Both rows are literals. The UNION removes duplicates, and the From clause binds
                ' only to the second select, so "MF POA" appears once if mfms_in has any row and
                ' not at all when it is empty. For example, three rows in mfms_in still give
                ' exactly two categories.
                lssql = lssql & " select 'CLIENT POA' as POACategory"
                lssql = lssql & " Union" & " select 'MF POA' as POACategory"
                lssql = lssql & " from mfms_in"

                If gnUseEncryptionFlag = 1 Then
                    ' Encrypt the statement
                    loStrongPassword = CStr(Rnd())
                    lssql = lssql & vbCrLf & loStrongPassword
                    Logger.WriteLog(LogCategory.Debug, "lssql= " & lssql)
                    lssql = CommonCryptoEngine.EncryptSql(lssql, "CRYPTO_PASSWORD_PLACEHOLDER")
                End If

                leldclientpoacategory.Properties.DataSource = fnGet_Ds(lssql, gcActualPassword, gcCryptoPassword, ConnDB(0), lcErr_Message, gnUseEncryptionFlag).DefaultView
                ' A column is added only when none exists, so repeated handle creations do not
                ' stack duplicate columns.
                If leldclientpoacategory.Properties.Columns.Count = 0 Then
                    leldclientpoacategory.Properties.Columns.Add(New LookUpColumnInfo("POACATEGORY", 30, "Client PoaCategory"))
                End If

                leldclientpoacategory.Properties.DisplayMember = "POACATEGORY"
                leldclientpoacategory.Properties.ValueMember = "POACATEGORY"
                leldclientpoacategory.Properties.SearchMode = SearchMode.AutoComplete
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

End Class
