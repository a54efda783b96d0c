' Loads firm numbers and debarred-entity records into grids and lookups, and opens a search dialog
' to pick a client code. Each data call on clsLdmasterdetails1 returns an XML string, which
' Common.DataFromGivenXml turns into a DataTable. Firm rows whose FISTFIRMNUMBER also appears in
' the debarred data get their EntityCheck flag set. Option Compare Text makes every string
' comparison here ignore case.
Option Compare Text

Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Imports DevExpress.Utils.Frames
Imports DevExpress.DocumentView
Imports System.ServiceModel.Channels
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports clientlevel.Clientlevel
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraReports.Design
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Declared without New, so it must be assigned before any method here runs, since each one
    ''' calls it directly.
    ''' </summary>
    Dim clsLdmasterdetails1 As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Debarred-entity rows from the most recent LoadFirmnumber call; used to flag grid rows and to
    ''' fill CmbFirmNumber.
    ''' </summary>
    Dim Ldmasterty1 As DataTable
    ''' <summary>
    ''' Firm-number table bound to grConFirm; its EntityCheck column is changed in place.
    ''' </summary>
    Dim LdFirmNumber1 As DataTable
#Region " Control Event"
    ''' <summary>
    ''' The date and shareholding arguments are passed unchanged to the mode 5 debarred query, along
    ''' with two blank strings.
    ''' </summary>
    Private Sub LoadFirmnumber(Optional ByVal ldfromdate As String = Nothing, Optional ByVal ldtodate As String = Nothing, Optional ByVal shareholdingType As String = Nothing)
        Try
            Dim cqOutFirmnumber As String = ""
            Dim cqCode As String = ""
            cqOutFirmnumber = clsLdmasterdetails1.getALLFirmnumber(CurrentContext.P_CompanyCode, 1, CurrentContext.PUserType)
            LdFirmNumber1 = Common.DataFromGivenXml(cqOutFirmnumber, CurrentContext.AppId, CurrentContext.PRESENTATION_COMPONENT, CurrentContext.V_METHOD(0), cqCode, CurrentContext.PUserType)
            ' The grid is bound before the debarred lookup, so firms still show when that lookup
            ' returns nothing or no rows.
            grConFirm.DataSource = LdFirmNumber1
#Disable Warning BC42016
            Dim cqOutDT As String = ""
#Enable Warning BC42016
            Dim cqCodeDT As String = ""
            cqOutDT = clsLdmasterdetails1.getLDDebarredEntity(CurrentContext.P_CompanyCode, 5, "", "", ldfromdate, ldtodate, shareholdingType, CurrentContext.PUserType)

            Ldmasterty1 = Common.DataFromGivenXml(cqOutDT, CurrentContext.AppId, CurrentContext.PRESENTATION_COMPONENT, CurrentContext.V_METHOD(0), cqCodeDT, CurrentContext.PUserType)
            ' On a null or empty result, no rows are flagged and CmbFirmNumber keeps its text.
            If Ldmasterty1 IsNot Nothing Then
                If Ldmasterty1.Rows.Count > 0 Then
#Disable Warning BC42016
                    Dim cqInRowCnt As Integer = Ldmasterty1.Rows.Count
#Enable Warning BC42016
                    For cnt As Integer = 0 To cqInRowCnt
                        ' The check editor treats decimal 1 as checked and 0 as unchecked, and
                        ' shows null as grayed.
                        With RepositoryItemCheckEdit1
                            .ValueChecked = 1D
                            .ValueUnchecked = 0D
                            .ValueGrayed = 0D
                            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                            .NullText = 0D
                        End With
                        ' The join keeps only firm rows whose FISTFIRMNUMBER matches a debarred
                        ' row; with firms A and B and only B debarred, just B's EntityCheck
                        ' becomes 1, and A keeps its value.
                        Dim neandet1 = From jointable As DataRow In LdFirmNumber1.Rows Join table In Ldmasterty1 On jointable("FISTFIRMNUMBER") Equals table("FISTFIRMNUMBER") Select jointable
                        For Each DataRow As DataRow In neandet1.ToList()
                            DataRow("EntityCheck") = 1
                        Next
                        grConFirm.DataSource = LdFirmNumber1
                        grVwFirmNumber.Columns("EntityCheck").ColumnEdit = RepositoryItemCheckEdit1
                    Next
                    CmbFirmNumber.Text = ""
                    ' Rows(0) is safe here because the row count was checked above.
                    CmbFirmNumber.Text = Ldmasterty1.Rows(0)("FISTFIRMNUMBER").ToString.Trim
                End If
            End If

        Catch ex As Exception
            ex.HandleException(Me)
        End Try
    End Sub
    Private Sub Fillcity()
        Try
            Dim strOutcitycity As String = ""
            Dim cqCode1 As String = ""
#Disable Warning BC42016
            strOutcitycity = clsLdmasterdetails1.getLDStatecitycountry(CurrentContext.P_CompanyCode, 1, CurrentContext.PUserType)
#Enable Warning BC42016
            ' CITYCITY is both the display and value member, so the selected value is the city
            ' name itself.
            LeCity.Properties.DataSource = Common.DataFromGivenXml(strOutcitycity, CurrentContext.AppId, CurrentContext.PRESENTATION_COMPONENT, CurrentContext.V_METHOD(0), cqCode1, CurrentContext.PUserType)
            LeCity.Properties.DisplayMember = "CITYCITY"
            LeCity.Properties.ValueMember = "CITYCITY"
        Catch ex As Exception
            ex.HandleException(Me)
        End Try
    End Sub

#End Region

    Private Sub btnBankName_Click()
        Try
            Dim cqfrmModal As New frmCommonSearch
            Dim cqSearchSQL As String = ""

            Dim cqOutData As New DataTable
            cqSearchSQL = clsLdmasterdetails1.getLDDebarredEntity(CurrentContext.P_CompanyCode, 7, "", "", "", "", "", CurrentContext.PUserType)
            Dim cqschArr() As String
            ' Because of Option Compare Text, "parse" in any case matches here; the query is
            ' decrypted and only the part before the first "``" is kept.
            If CurrentContext.PUserType = "PARSE" Then
#Disable Warning BC42016
                cqSearchSQL = CommonCryptoEngine.DecryptSql(cqSearchSQL, "YOUR_SQL_DECRYPTION_KEY")
#Enable Warning BC42016
                cqschArr = Split(cqSearchSQL, "``")
                cqSearchSQL = cqschArr(0) & ""
            End If
            With cqfrmModal
                .pcSearchFormCap = "LD Banks"
                .StartPosition = FormStartPosition.CenterParent
                ' These field names are passed to the search form as they stand.
                .SearchFiledsList = "MACODenNUability,ENTITYNAMEis ,nsmdnUNiy"
                .SearchSQL = cqSearchSQL
                Dim cqCheck As String = .ctxtSreachText.Text.ToUpper()
                .OrderBy = "ENTITYNAME"
                .ShowDialog()
            End With
            Dim arr() As String
            ' The returned string is split on "::" and its first element is taken as the client
            ' code; for example, "X::Y" gives "X".
            arr = Split(cqfrmModal.pcSearchRetString, "::")
            ' The navigator position is set whether or not a row was chosen.
            dnFillDisplay.Position = cqfrmModal.pnNetPosition
            ' An empty return string leaves cTxtClientcode unchanged.
            If cqfrmModal.pcSearchRetString <> "" Then
                cTxtClientcode.Text = arr(0)
            End If

        Catch ex As Exception
            ex.HandleException(Me)
        End Try
    End Sub
End Class
