' Fills three DevExpress lookup editors from database tables the first time each editor's handle
' is created. It also reacts to the telecalling grid and to the attempt editor by looking up
' MNP_TELE_REMARK rows for the client held in frmSampleReg.mnpcommonclientnumber. Every query is
' built as plain text. When gv_Encrypt is "Y", a random number is appended and the text is
' encrypted. The query then runs through DBConnect.CombinedSqlQuery with the shared credentials
' and the first server entry. With Option Compare Text, checks such as gs_DBNAME = "CCM" or
' gv_Encrypt = "Y" ignore case, so "ccm" or "y" also match.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The DataSource check means the query runs only while the editor is still unbound. Both
    ''' DisplayMember and ValueMember are RMK_DESC, so EditValue holds the description text rather
    ''' than RMK_KEY.
    ''' </summary>
    Friend Sub CmbUSr(sender As Object, e As EventArgs) Handles leClientStatusRemark.HandleCreated
        Dim QryISFU As String = ""
        Dim strErrMsg As String = ""
        Try
            With leClientStatusRemark
                If .Properties.DataSource Is Nothing Then
                    QryISFU = QryISFU & "SELECT RMK_KEY,RMK_DESC FROM MNP_RMK_CLIENT_STATUS"
                    QryISFU = QryISFU & " WHERE RMK_DISABLED='N'"
                    QryISFU = QryISFU & " ORDER BY RMK_DESC"

                    ' Appending Rnd() stores the value in the shared gs_Rnd and makes the plain
                    ' query text differ on each call before it is passed to EncryptSql.
                    If gv_Encrypt = "Y" Then
                        gs_Rnd = Rnd()
                        QryISFU = QryISFU & " " & gs_Rnd
                        Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery Before Encryption: " & QryISFU)
                        QryISFU = CommonCryptoEngine.EncryptSql(QryISFU, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery : " & QryISFU)
                    End If

                    ' If CombinedSqlQuery returns Nothing, reading DefaultView throws. The catch
                    ' below then logs it and DataSource stays Nothing, so a later HandleCreated
                    ' would try the query again.
                    .Properties.DataSource = DBConnect.CombinedSqlQuery(QryISFU, gs_DBUserID, gs_DBPassword, gs_Server(0),
                                                                 strErrMsg, gv_Encrypt).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.DisplayMember = "RMK_DESC"
                    .Properties.ValueMember = "RMK_DESC"
                End If
            End With
        Catch ex As Exception
            ' Errors are only logged; the editor is left without items and no message is shown.
            WriteLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtutimothername_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtutimothername.EditValueChanged

    End Sub


    ''' <summary>
    ''' Binds ADM_ACCESS rows with AC_DESC as the value. That description is the text both
    ''' GrvwTellecallingDet_Click and leAttempt_Validating compare against tr_AC_attempt.
    ''' </summary>
    Private Sub cmbAttempt(sender As Object, e As EventArgs) Handles leAttempt.HandleCreated
        Dim QryISFU As String = ""
        Dim strErrMsg As String = ""
        Try
            With leAttempt
                If .Properties.DataSource Is Nothing Then
                    QryISFU = QryISFU & "SELECT AC_KEY,AC_DESC"
                    QryISFU = QryISFU & " FROM ADM_ACCESS"
                    QryISFU = QryISFU & " WHERE AC_DISABLED='N' ORDER BY AC_DESC"
                    QryISFU = QryISFU & ""
                    QryISFU = QryISFU & ""

                    If gv_Encrypt = "Y" Then
                        gs_Rnd = Rnd()
                        QryISFU = QryISFU & " " & gs_Rnd
                        Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery Before Encryption: " & QryISFU)
                        QryISFU = CommonCryptoEngine.EncryptSql(QryISFU, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery : " & QryISFU)
                    End If

                    .Properties.DataSource = DBConnect.CombinedSqlQuery(QryISFU, gs_DBUserID, gs_DBPassword, gs_Server(0),
                                                                 strErrMsg, gv_Encrypt).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.DisplayMember = "AC_DESC"
                    .Properties.ValueMember = "AC_DESC"
                End If
            End With
        Catch ex As Exception
            WriteLog(ex, Nothing)
        End Try
    End Sub


    'Telecalling pop up
    Private Sub CmbTCR(sender As Object, e As EventArgs) Handles leTelecallingReason.HandleCreated
        Dim QryISFU As String = ""
        Dim strErrMsg As String = ""
        Try
            With leTelecallingReason
                If .Properties.DataSource Is Nothing Then
                    ' LPAD pads TR_ID to two characters, so ordering by the text column TRID still
                    ' follows the number: 2 becomes '02' and sorts before '10'.
                    QryISFU = QryISFU & "SELECT TR_KEY,(LPAD(TR_ID,2,'0')) TRID,TR_DESC"
                    QryISFU = QryISFU & " FROM MNP_TELE_REASON"
                    QryISFU = QryISFU & " WHERE TR_DISABLED='N' ORDER BY TRID"
                    QryISFU = QryISFU & " "
                    QryISFU = QryISFU & ""

                    If gv_Encrypt = "Y" Then
                        gs_Rnd = Rnd()
                        QryISFU = QryISFU & " " & gs_Rnd
                        Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery Before Encryption: " & QryISFU)
                        QryISFU = CommonCryptoEngine.EncryptSql(QryISFU, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery : " & QryISFU)
                    End If

                    .Properties.DataSource = DBConnect.CombinedSqlQuery(QryISFU, gs_DBUserID, gs_DBPassword, gs_Server(0),
                                                                 strErrMsg, gv_Encrypt).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' The value member is TR_DESC, so the TR_TELE_REASON text assigned in the grid
                    ' click selects an item only when it equals a description.
                    .Properties.DisplayMember = "TR_DESC"
                    .Properties.ValueMember = "TR_DESC"
                End If
            End With
        Catch ex As Exception
            WriteLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for the CCM database. The first column of the focused grid row is taken as the
    ''' attempt, and the first matching remark for the client is copied into the attempt, reason and
    ''' remark editors.
    ''' </summary>
    Private Sub GrvwTellecallingDet_Click(sender As Object, e As EventArgs) Handles GrvwTellecallingDet.Click
        Dim dtcdd As DataTable
        Dim QrySCPcdel As String

        Dim strErrMsgcdel As String

        If frmSampleReg.gs_DBNAME = "CCM" Then
            dtcdd = Nothing
            QrySCPcdel = ""
            QrySCPcdel = QrySCPcdel & "SELECT * FROM MNP_TELE_REMARK"
            QrySCPcdel = QrySCPcdel & ""
            ' The client number is concatenated without quotes, so it is compiled into the query
            ' as a numeric literal.
            QrySCPcdel = QrySCPcdel & " WHERE TR_MNP_PKEY= " & frmSampleReg.mnpcommonclientnumber & ""
            ' Appending "" turns a Nothing cell value into an empty string before Replace.
            ' Doubling single quotes keeps the value inside the quoted literal, for example
            ' O'Brien becomes O''Brien.
            QrySCPcdel = QrySCPcdel & " and tr_AC_attempt='" & Replace(GrvwTellecallingDet.GetRowCellValue(GrvwTellecallingDet.FocusedRowHandle, GrvwTellecallingDet.Columns(0)) & "", "'", "''") & "'"

            If gv_Encrypt = "Y" Then
                gs_Rnd = Rnd()
                QrySCPcdel = QrySCPcdel & " " & gs_Rnd
                Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery Before Encryption: " & QrySCPcdel)
                QrySCPcdel = CommonCryptoEngine.EncryptSql(QrySCPcdel, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery : " & QrySCPcdel)
            End If

            dtcdd = DBConnect.CombinedSqlQuery(QrySCPcdel, gs_DBUserID, gs_DBPassword, gs_Server(0), strErrMsgcdel, gv_Encrypt)
            ' A Nothing result or zero rows leaves the three editors with whatever they already
            ' held.
            If Not dtcdd Is Nothing Then
                If dtcdd.Rows.Count > 0 Then
                    leAttempt.EditValue = dtcdd.Rows(0)("TR_AC_attempt").ToString().Trim()
                    leTelecallingReason.EditValue = dtcdd.Rows(0)("TR_TELE_REASON").ToString().Trim()

                    ctxtTelecallingRemark.Text = dtcdd.Rows(0)("TR_REMARK").ToString().Trim()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires when focus leaves leAttempt, and only for the CCM database. It looks for an existing
    ''' remark with the same client and attempt text.
    ''' </summary>
    Private Sub leAttempt_Validating(sender As Object, e As CancelEventArgs) Handles leAttempt.Validating
        Dim dtcdd As DataTable
        Dim QrySCPcdel As String

        Dim strErrMsgcdel As String
        If frmSampleReg.gs_DBNAME = "CCM" Then
            dtcdd = Nothing
            QrySCPcdel = ""
            QrySCPcdel = QrySCPcdel & "SELECT * FROM MNP_TELE_REMARK"
            QrySCPcdel = QrySCPcdel & ""
            QrySCPcdel = QrySCPcdel & " WHERE TR_MNP_PKEY= " & frmSampleReg.mnpcommonclientnumber & ""
            ' Convert.ToString turns a Nothing EditValue into an empty string, so an empty
            ' selection is checked as attempt ''.
            QrySCPcdel = QrySCPcdel & " and tr_AC_attempt='" & Replace(Convert.ToString(leAttempt.EditValue).Trim, "'", "''") & "'"

            If gv_Encrypt = "Y" Then
                gs_Rnd = Rnd()
                QrySCPcdel = QrySCPcdel & " " & gs_Rnd
                Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery Before Encryption: " & QrySCPcdel)
                QrySCPcdel = CommonCryptoEngine.EncryptSql(QrySCPcdel, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Call CombinedSqlQuery : " & QrySCPcdel)
            End If

            dtcdd = DBConnect.CombinedSqlQuery(QrySCPcdel, gs_DBUserID, gs_DBPassword, gs_Server(0), strErrMsgcdel, gv_Encrypt)
            If Not dtcdd Is Nothing Then
                If dtcdd.Rows.Count > 0 Then
                    ' Any matching row counts as a duplicate; the message is shown before focus is
                    ' returned to the editor.
                    Dim UserResponse As DialogResult = XtraMessageBox.Show("The Attempt is already exists for Client Number you select, Please Enter Another Attempt")
                    Dim reFocus As Boolean = leAttempt.Focus()
                    ' Cancelling the Validating event keeps focus in leAttempt until a different
                    ' attempt is chosen.
                    e.Cancel = True
                Else

                End If
            End If
        End If
    End Sub


End Class
