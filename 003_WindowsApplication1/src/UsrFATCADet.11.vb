' Fills the non-account-holder-type lookup from TAB_FATCA_TITLE when its window handle is created,
' then switches dependent fields on or off when that lookup or the FFI category lookup is
' validated. Option Compare Text makes the string comparisons in both validating handlers
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub lenonacholdertype_HandleCreated(sender As Object, e As EventArgs) Handles lenonacholdertype.HandleCreated
        If lenonacholdertype Is Nothing Then Exit Sub

        Dim ldSql As String = ""
        Dim ldTmp As String = ""
        Try
            With lenonacholdertype
                ' Loads only while no data source is bound, so a recreated handle neither queries
                ' again nor adds duplicate columns.
                If (.Properties.DataSource Is Nothing) Then
                    ldSql &= "Select CODE" + UC.Ccomma + "LIBELLE" + vbNewLine + " from TAB_FATCA_TITLE " + vbNewLine
                    ' In mode 1 a random suffix is appended, the plain query is logged, and the
                    ' whole text is encrypted before it is sent.
                    If OraCryMode = 1 Then
                        OraRndKey = CStr(Rnd())
                        ldSql = ldSql & "" & OraRndKey
                        Logger.WriteLog(LogCategory.Debug, "" & ldSql)
                        ldSql = CommonCryptoEngine.EncryptSql(ldSql, "")
                    End If
                    .Properties.DataSource = DbDAL.DoSqlRequest(ldSql, lcSource, CdbUsr, CnxParams(0), ldTmp, OraCryMode).DefaultView
                    Dim lncolumni As Integer = .Properties.Columns.Add(New LookUpColumnInfo(UC.CFldCODE, 20, UC.CFldLIBELLE))
                    .Properties.Columns.Add(New LookUpColumnInfo(UC.CFldLIBELLE, 20, UC.CFldLIBELLE))
                    .Properties.ValueMember = UC.CFldCODE
                    ' The display member is CODE, so Text holds the code, which the validating
                    ' handler compares.
                    .Properties.DisplayMember = UC.CFldCODE
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Hides the CODE column so the popup lists only LIBELLE.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub lenonacholdertype_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lenonacholdertype.Validating
        If lenonacholdertype.Text = "AUTRES" Then
            activenoninterested()
        Else
            desactivenoninterested()
        End If
    End Sub

    Private Sub leFatcaFFiCategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leFatcaFFiCategory.Validating
        ' With no Else branch, choosing another category leaves the FFI participant fields as they
        ' were.
        If leFatcaFFiCategory.Text = "PARTICIPATING FFI" Then
            activeFFIparticipants()
        End If
    End Sub

End Class
