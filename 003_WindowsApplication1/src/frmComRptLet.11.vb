' Closes a letter report form. Until bClosing is True, every close is cancelled. Once it is set,
' the form builds a query from decrypted fragments and the display code and fetches letter
' records. It exports a PDF when rows return, then deletes a working folder.
Option Compare Text

Imports System.Drawing.Text
Imports System.Net.Mail
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Word
Imports TORVEDOR
Imports TORVEDOR.frmOraDapper


Partial Public Class frmComRptLet
    Inherits XtraForm

    ''' <summary>
    ''' Must be True before the form can close.
    ''' </summary>
    Private bClosing As Boolean
    Private Sub frmComRptLet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            Dim sGs2p As String = ""
            Dim sKodPengguna As String = ""
            Dim dt As New DataTable


            If bClosing = False Then

                e.Cancel = True

            Else
                Paparan.bPilihRptClosing = True


                sGs2p = General.Decrypt(2) & UCase(sKodPaparan.Trim) & General.Decrypt(3)

               
                sGs2p &= General.Decrypt(5)


                If sPilihFasa = General.Decrypt(10) Then

                    sRnd = Rnd()

                    sGs2p &= General.Decrypt(11) & sRnd

                    Logger.WriteLog(LogCategory.Info, General.Decrypt(15) & sGs2p)

                    ' Only the matching phase adds a random value and encrypts the query. Other
                    ' phases pass it unencrypted.
                    sGs2p = CommonCryptoEngine.EncryptSql(sGs2p, General.Decrypt(16))

                    Logger.WriteLog(LogCategory.Info, General.Decrypt(17) & sGs2p)

                End If

                dt = CollectionLetter.Get_DataLetterRecords(sGs2p, sKodPaparan, sSessionNoOpr, sKodUtil(0), sKodPengguna, sPilihFasa)


                ' The export runs only when the lookup returns at least one row.
                If (dt IsNot Nothing) Then
                    If (dt.Rows.Count > 0) Then


                        Rptcom()

                    End If
                End If


                ' Deletes the folder and its contents. If this throws, ClearVariable is skipped.
                System.IO.Directory.Delete(DirectoryLoc & General.Decrypt(18), True)


            End If

            ' Also runs when the close is cancelled.
            ClearVariable()

        Catch ex As Exception
            ShowErrorHandlingKeepModeless(ex, Me)
        End Try
    End Sub


    Private Sub Rptcom()

        Try

            Dim rpt As New RptElmevexWelcome
            Dim sFullPath1 As String = General.Decrypt(19)

            rpt.ExportToPdf(sFullPath1)

        Catch ex As Exception
            ShowErrorHandlingKeepModeless(ex, Me)
        End Try

    End Sub

End Class
