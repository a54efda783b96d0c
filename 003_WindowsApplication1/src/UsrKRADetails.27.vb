' Fills the address-type and identification-type lookup editors of this user control the first
' time each editor's window handle is created. Both handlers follow one pattern. They build a
' SELECT from shared SQL prefixes plus a PARAID filter and, when the global encryption flag is 1,
' encrypt it. They fetch rows through GetDataSVC with the global credentials and the first
' connection string, then bind PARAID as the value and PARANAME as the shown text. Globals such as
' gUserName, gPassword, gConnString and gEncKey must be set before these controls are created.
Imports WindowsApplication1.CCMService.Entity
Imports WindowsApplication1.CCMService.MaintenanceService
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports WindowsApplication1.CCMService.Authentication
Imports WindowsApplication1.CCMService.ReportService
Imports WindowsApplication1.CCMService.IAOService
Imports WindowsApplication1.CCMService.AddressService
Imports WindowsApplication1.CCMService.ApplicationService
Imports WindowsApplication1.CCMService.ParameterService
Imports WindowsApplication1.CCMService.Common
Imports WindowsApplication1.CCMService.LookupService
Imports WindowsApplication1.CCMService.NegativeCaseService

Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraResultFilter.Dialogs
Imports WindowsApplication1.CCMService.MaintenanceService.UserAdmin
Imports System.Data.SqlClient
Imports System.ServiceModel

Imports ZENSATRO.MailClient
Imports System.Net.Mail
Imports HttpUtility
Imports ZENSATRO.CCMService.ComService
Imports System.Net.Http
Imports DevExpress.Utils.Html.Internal
Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves all ten address-type editors, and sender is used late-bound, so every
    ''' listed control must expose a Properties object with DataSource, Columns and the lookup
    ''' members set below.
    ''' </summary>
    Private Sub leCorrAddressType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lePermanentAddressType.HandleCreated, leCorrAddressType.HandleCreated, leshCorrAddressType.HandleCreated, leshPermanentAddressType.HandleCreated, lethCorrAddressType.HandleCreated, lethPermanentAddressType.HandleCreated, leckpoaPermanentAddressType.HandleCreated, leckpoaCorrAddressType.HandleCreated, leckgurPermanentAddressType.HandleCreated, leckgurCorrAddressType.HandleCreated
        'Parameter
        Dim WhereParam As String = ""
        Dim outError As String = ""
        Try
            With sender
                ' Loading only while DataSource is empty means a later handle re-creation neither
                ' re-queries nor adds the two columns a second time.
                If .Properties.DataSource Is Nothing Then
                    WhereParam = sqlOraSelect
                    WhereParam += sqlOraAddressType
                    WhereParam += " "
                    WhereParam += "where PARAID like 'ADDTYPE%'"
                    ' The IN list narrows the LIKE match to five codes, so only those address
                    ' types are offered even if more ADDTYPE rows exist.
                    WhereParam += " and PARAID in ('ADDTYPE01','ADDTYPE04','ADDTYPE02','ADDTYPE05','ADDTYPE06')"
                    ' When the flag is 1, CStr(Rnd()) is stored in the shared gRndValue and
                    ' appended to the query text, for example 0.7055475. The text is written to
                    ' the debug log and then encrypted, and gEncKey is passed on to GetDataSVC as
                    ' well.
                    If clsGlobal.gEncKey = 1 Then
                        gRndValue = CStr(Rnd())
                        WhereParam = WhereParam + "" + gRndValue
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + WhereParam)
                        WhereParam = CCMService.Common.CommonCryptoEngine.EncryptSql(WhereParam, "<sql-encryption-key>")
                    End If

                    .Properties.DataSource = GetDataSVC(WhereParam, gUserName, gPassword, gConnString(0), outError, gEncKey).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("PARAID", 10, ""))
                    .Properties.Columns.Add(New LookUpColumnInfo("PARANAME", 10, ""))
                    ' ValueMember and DisplayMember must match the PARAID and PARANAME columns
                    ' returned by the query.
                    .Properties.ValueMember = "PARAID"
                    .Properties.DisplayMember = "PARANAME"
                    .Properties.ShowHeader = False 'untuk menyembunyikan view header
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Hiding column 0 (PARAID) leaves only PARANAME visible in the drop-down while
                    ' EditValue still holds the PARAID code.
                    .Properties.Columns(0).Visible = False

                End If
            End With
        Catch ex As System.Exception
            ' If the failure happens before DataSource is assigned, the editor stays empty and a
            ' later HandleCreated retries the load.
            ErrHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The same load-once pattern applies to the five identification-type editors, filtered only by
    ''' PARAID LIKE 'TipId%' with no code list, so every matching row is offered.
    ''' </summary>
    Private Sub leIdentificationType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leIdentificationType.HandleCreated, leshIdentificationType.HandleCreated, lethIdentificationType.HandleCreated, leckpoaIdentificationType.HandleCreated, leckgurIdentificationType.HandleCreated
        'Parameter
        Dim WhereParam As String = ""
        Dim outError As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    WhereParam = sqlOraSelect
                    WhereParam += sqlOraIDType
                    WhereParam += " "
                    WhereParam += "where PARAID like 'TipId%'"
                    ' This is the same optional step as for address types: append a random value,
                    ' log, then encrypt, again overwriting the shared gRndValue.
                    If clsGlobal.gEncKey = 1 Then
                        gRndValue = CStr(Rnd())
                        WhereParam = WhereParam + "" + gRndValue
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + WhereParam)
                        WhereParam = CCMService.Common.CommonCryptoEngine.EncryptSql(WhereParam, "<sql-encryption-key>")
                    End If

                    .Properties.DataSource = GetDataSVC(WhereParam, gUserName, gPassword, gConnString(0), outError, gEncKey).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("PARAID", 10, ""))
                    .Properties.Columns.Add(New LookUpColumnInfo("PARANAME", 10, ""))
                    .Properties.ValueMember = "PARAID"
                    .Properties.DisplayMember = "PARANAME"
                    .Properties.ShowHeader = False 'untuk menyembunyikan view header
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False

                End If
            End With
        Catch ex As System.Exception
            ErrHandler(ex, Nothing)
        End Try
    End Sub
End Class
