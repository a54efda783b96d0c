' Fills three lookup editors with FATCA source descriptions the first time each one's handle is
' created, and skips this when gc_OneFCBT equals "BCA" in any letter case under Option Compare
' Text. The query can be salted and encrypted before GetData runs it. The resulting view is bound
' with the description as both display text and value.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Function"
    Private Sub leFatcaDataSource_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHDataSource.HandleCreated, leFatcaTHDataSource.HandleCreated, leFatcaDataSource.HandleCreated
        If gc_OneFCBT = "BCA" Then
        Else
            Dim hashedSql = ""
            Dim rndSalt = ""
            Try
                With sender
                    ' Binding only when DataSource is empty means a recreated handle neither
                    ' reloads nor adds a second display column.
                    If .Properties.DataSource Is Nothing Then
                        hashedSql += "SELECT DESCRIPTION display FROM FATCA_SOURCE_MASTER ORDER BY DESCRIPTION"
                        If gc_EncryptQuery = "Y" Then
                            ' The random salt follows "--", so it is an SQL comment: the query
                            ' text changes each time while its result does not.
                            gc_refSalt = CStr(Rnd())
                            hashedSql = hashedSql & "--" & gc_refSalt
                            Logger.WriteLog(LogCategory.ccmLogDebug, "Log saltUcFaDet[" & hashedSql)
                            hashedSql = CommonCryptoEngine.EncryptSql(hashedSql, "YOUR_SQL_ENCRYPTION_KEY")
                            Logger.WriteLog(LogCategory.ccmLogDebug, "Log hashedUcFaDet[" & hashedSql)
                        End If
                        .Properties.DataSource = GetData(hashedSql,
                                                         gc_DBConnection,
                                                         gc_UserID,
                                                         gc_UserAllCO(0),
                                                         rndSalt,
                                                         gc_EncryptQuery).DefaultView
                        .Properties.isbindingdisable = False
                        .Properties.SearchMode = SearchMode.AutoComplete
                        .Properties.ShowDropDown = ShowDropDown.Never
                        .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                        .Properties.Columns.Add(New LookUpColumnInfo("display", 8, "Display"))
                        .Properties.DisplayMember = "display"
                        ' The selected value is the description text itself.
                        .Properties.ValueMember = "display"
                    End If
                End With
            Catch ex As Exception
                HandleException(ex, Nothing)
            End Try
        End If

    End Sub
#End Region

End Class
