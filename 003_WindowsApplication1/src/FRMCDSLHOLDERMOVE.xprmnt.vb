' Shows a client's stored signature image from the cdslhmst table in one of two picture editors on
' loUsrCDSLDetails, chosen by lcOption. Each branch runs only under the ConstFrameworkOraDot
' framework. It clears the editor's old binding and builds a SQL string. For the
' ConstDataBaseDevArt database it adds a session filter and encrypts the text. It then fetches a
' DataTable through CommonDatabaseOperation.FetchData and binds the editor to its sign column.
' Option Compare Text makes Select Case case-insensitive, so "sign" picks the SIGN branch.
Option Compare Text

Imports System.Security.Cryptography.X509Certificates
Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports LdSchil
Imports DevExpress.XtraReports.UI
Imports AxWMPLib
Imports System.Runtime.InteropServices
Imports DevExpress.XtraTreeList
Imports Oracle.ManagedDataAccess.Client
Imports System.DirectoryServices
Imports System.Text.Json

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' An lcOption value other than SIGN or POASIGN, or any other server framework, leaves both
    ''' editors untouched.
    ''' </summary>
    Public Sub ShowscannedBosign(ByRef lcclientcode As String, ByVal lnclnumber As Integer, ByRef lcOption As String, Optional lccalledfrom As String = "")
        Dim lcQuery As String = ""
        Dim lcerrordesc As String = ""
        Try
            Select Case lcOption

                Case "SIGN"
                    If goClientApplication.CurrentServerFrameWork = ConstFrameworkOraDot Then
                        Dim ldtsign As System.Data.DataTable
                        Dim loConsigndet As UsrCDSLDetailsMod = Me.loUsrCDSLDetails
                        ' WinForms refuses a second binding to the same EditValue property, so
                        ' without this clear a repeat call would throw in Add.
                        loConsigndet.PictureEdit1.DataBindings.Clear()
                        lcQuery = ""
                        lcQuery = lcQuery & "SELECT sign FROM cdslhmst "
                        lcQuery = lcQuery & "WHERE trantype='04' "
                        ' lnclnumber is an Integer, so it goes in unquoted. Only consigner rows
                        ' that actually hold a signature are selected.
                        lcQuery = lcQuery & " and tranno=" & lnclnumber & " "
                        lcQuery = lcQuery & "and consigner_bo='Y' "
                        lcQuery = lcQuery & "and sign is not null "
                        If goClientApplication.CurrentServerDataBase = ConstDataBaseDevArt Then
                            ' Rnd gives a Single in [0, 1). It is stored on the application object
                            ' and appended as the sesid filter before encryption, so the log gets
                            ' the plain query first and the encrypted one second.
                            goClientApplication.CurrentSessionId = Rnd()
                            lcQuery = lcQuery & " AND sesid=" & goClientApplication.CurrentSessionId
                            Logger.WriteLog(LogCategory.DataBase, "DSP QUERY - " & lcQuery)
                            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, DecryptCode)
                            Logger.WriteLog(LogCategory.DataBase, "ENC QUERY - " & lcQuery)
                        End If
                        ldtsign = CommonDatabaseOperation.FetchData(lcQuery, goClientApplication.CurrentServer, goClientApplication.CurrentUri, goClientApplication.CurrentTenant(0), lcerrordesc, goClientApplication.CurrentServerDataBase)
                        ' FetchData puts a two-character status code at the start of lcerrordesc
                        ' and the message after it. Any code other than success shows the message
                        ' and returns without binding. A description shorter than two characters
                        ' makes Substring throw, which ends in the Catch.
                        If lcerrordesc.Substring(0, 2) <> ConstCodeExceptionSuccessfull Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(lcerrordesc.Substring(2), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        Else
                            ' The Binding reads the sign column of the table's current row, so an
                            ' empty result gives the editor no value.
                            loConsigndet.PictureEdit1.DataBindings.Add(New Binding("EditValue", ldtsign, "sign"))
                        End If
                    End If

                Case "POASIGN"
                    If goClientApplication.CurrentServerFrameWork = ConstFrameworkOraDot Then
                        Dim ldtsign As System.Data.DataTable
                        Dim loPOA As UsrCDSLDetailsMod = Me.loUsrCDSLDetails
                        loPOA.picCDSLPOASign.DataBindings.Clear()
                        lcQuery = ""
                        lcQuery = lcQuery & "SELECT sign FROM cdslhmst "
                        lcQuery = lcQuery & "WHERE trantype='04' "
                        ' Doubling single quotes keeps a code such as O'BRIEN inside one SQL
                        ' literal. The clnumber filter uses the application's current client
                        ' number, not lnclnumber.
                        lcQuery = lcQuery & " and clcode='" & Replace(lcclientcode, "'", "''") & "'"
                        lcQuery = lcQuery & " and clnumber='" & goClientApplication.CurrentClientNo & "' "
                        If goClientApplication.CurrentServerDataBase = ConstDataBaseDevArt Then
                            goClientApplication.CurrentSessionId = Rnd()
                            lcQuery = lcQuery & " AND sesid=" & goClientApplication.CurrentSessionId
                            Logger.WriteLog(LogCategory.DataBase, "DSP QUERY - " & lcQuery)
                            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, DecryptCode)
                            Logger.WriteLog(LogCategory.DataBase, "ENC QUERY - " & lcQuery)
                        End If
                        ldtsign = CommonDatabaseOperation.FetchData(lcQuery, goClientApplication.CurrentServer, goClientApplication.CurrentUri, goClientApplication.CurrentTenant(0), lcerrordesc, goClientApplication.CurrentServerDataBase)
                        If lcerrordesc.Substring(0, 2) <> ConstCodeExceptionSuccessfull Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(lcerrordesc.Substring(2), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        Else
                            loPOA.picCDSLPOASign.DataBindings.Add(New Binding("EditValue", ldtsign, "sign"))
                        End If
                    End If

            End Select
        Catch ex As Exception
            ' Failures in the fetch or the binding go to ErrorInFunction instead of reaching the
            ' caller.
            ErrorInFunction(ex, Nothing)
        End Try
    End Sub

End Class
