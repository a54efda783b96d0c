' Loads the non-deleted charge rows for the code typed in ctxtMainCode into a read-only grid and
' shows the numeric columns with two decimals. Query text comes from objNSDLMaster.getNSDLCharges
' (mode 7 for charges, mode 5 for the master lookup) and runs through General.CreateDataTable
' under the current license. Under the "Lite" license the query is decrypted, trimmed, tagged with
' a fresh random value and encrypted again before it runs. objNSDLMaster must be assigned before
' loadCharges or LoadNSDLMasters is called.
Option Compare Text

Imports System
Imports System.Data.SqlClient
Imports TORVEDOR
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Common

Partial Public Class FrmNSDLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Supplies the query text for both loaders; never assigned here.
    ''' </summary>
    Private objNSDLMaster As clsNSDLmasterdetails
    Private dtblCharges As DataTable
    ''' <summary>
    ''' Filled by LoadNSDLMasters from the first row's cmcode.
    ''' </summary>
    Private strNSDLtmcode As String

    Private Sub loadCharges()
        Try
            Dim Wherec As String = ""
            dtblCharges = Nothing
            ' Apostrophes in the code are doubled so the value cannot end the SQL literal early;
            ' the filter travels through GetCharges' Orderby argument.
            Dim strsql As String = GetCharges(" where isnull(delflag,'') <> 'D' and sbtype3code='" & Replace(ctxtMainCode.Text, "'", "''") & "'")
            If General.CCMLICENSE = "Lite" Then
                strsql = CommonCryptoEngine.DecryptSql(strsql, My.Settings.Key)
                ' Only the text before the first RecSplitter is kept, so an earlier tag is dropped
                ' before a new one is added.
                Dim strArr() As String = Split(strsql, RecSplitter, , CompareMethod.Text)
                strsql = strArr(0)
            End If
            strsql = strsql & Wherec

            If General.CCMLICENSE = "Lite" Then
                ' The random value is saved in General.F9_Print and appended after RecSplitter, so
                ' it is part of the encrypted text that runs.
                General.F9_Print = CStr(Rnd())
                strsql = strsql & RecSplitter & General.F9_Print
                Logger.WriteLog(LogCategory.METHODCALLS, "Encrypted strsql: " & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, My.Settings.Key)
                Logger.WriteLog(LogCategory.METHODCALLS, "Encrypted strsql: " & strsql)
            End If

            dtblCharges = General.CreateDataTable(strsql, General.CCMLICENSE)

            ' With no rows, the grid keeps whatever it was already bound to, and no column
            ' settings are applied.
            If dtblCharges.Rows.Count > 0 Then

                gcCharges.DataSource = dtblCharges.DefaultView
                grvwCharges.OptionsBehavior.Editable = False

                ' The widths and formats below look columns up by name, so the query result must
                ' include each of them.
                Call General.FILL_GRID(grvwCharges)

                With grvwCharges
                    .Columns("sbtransid").Visible = False
                    .Columns("sbtransdesc").Width = 280
                    .Columns("sbtransrate").Width = 100
                    .Columns("sbtransamt").Width = 100

                    .Columns("sbcharges").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("sbcharges").DisplayFormat.FormatString = "n2"

                    .Columns("cmcharges").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("cmcharges").DisplayFormat.FormatString = "n2"

                    .Columns("fiscalcharges").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("fiscalcharges").DisplayFormat.FormatString = "n2"

                    .Columns("PSTArate").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("PSTArate").DisplayFormat.FormatString = "n2"

                    .Columns("gstrate").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("gstrate").DisplayFormat.FormatString = "n2"

                    .Columns("gstonbrokerage").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("gstonbrokerage").DisplayFormat.FormatString = "n2"

                    .Columns("column7").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    .Columns("column7").DisplayFormat.FormatString = "n2"

                End With

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub LoadNSDLMasters()

        Try
            Dim strcmcode As String = String.Empty
            Dim strsbcode As String = ""
            ' Mode 5 lookup with no filter; only the first row's cmcode is kept, and an empty
            ' result leaves strNSDLtmcode unchanged.
            strcmcode = objNSDLMaster.getNSDLCharges(General.UserInfo.companycode, 5, "", True, 0, "", General.CCMLICENSE)
            Dim dtbl As DataTable = General.CreateDataTable(strcmcode, General.CCMLICENSE)
            If dtbl.Rows.Count > 0 Then
                strNSDLtmcode = dtbl.Rows(0)("cmcode").ToString
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Despite its name, Orderby carries the where clause built in loadCharges.
    ''' </summary>
    Private Function GetCharges(Optional ByVal Orderby As String = Nothing) As String
        Dim strCharges As String = objNSDLMaster.getNSDLCharges(General.UserInfo.companycode, 7, "", True, 0, Orderby, General.CCMLICENSE)
        Return strCharges
    End Function

#Region "Properties"

    ''' <summary>
    ''' Ties this form to the mnunsdlcharges item on MDILDCCM for IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return MDILDCCM.mnunsdlcharges
        End Get
    End Property

#End Region

End Class
