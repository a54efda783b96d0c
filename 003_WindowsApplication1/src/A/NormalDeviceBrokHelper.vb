' Supplies floor-dependent strings and runs the browse and search dialogs for the
' frmNormalDeviceBrok form it is built with. Most values go through ChooseValue, which picks
' between a default string and its F3 variant using the GlobalVars floor settings. The SQL and
' column lists built this way are given to FrmCommonBrowse or frmCommonSearch. The
' separator-delimited string each dialog returns is split, and its first two parts position the
' owner form through FindIndex. Option Compare Text makes every string comparison here
' case-insensitive, including the floor checks.
Option Compare Text

Imports WindowsApplication1
Imports System.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Columns
Imports CCMService

Imports System.Net.Mail
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraRichEdit

Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports DevExpress.Utils.Filtering
Imports DevExpress.XtraEditors.Filtering
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.CodeParser
Imports iTextSharp.text
Imports CCMService.Common
Imports CCMService.Entity

Namespace Global.A
Friend Class NormalDeviceBrokHelper
	Dim mOwner As frmNormalDeviceBrok

	Public Sub New(owner As frmNormalDeviceBrok)
		mOwner = owner
	End Sub
	''' <summary>
	''' With floor switching enabled, only floor users get the floor-based pick and everyone else
	''' gets value. With switching disabled, the floor-based pick applies to all users.
	''' </summary>
	Public Function ChooseValue(value As Object, valueF3 As Object) As Object
		If GlobalVars.EnableFloorSwitch Then
			If GlobalVars.IsFloorUser Then
				Return PickByFloor(value, valueF3)
			Else
				Return value
			End If
		Else
			Return PickByFloor(value, valueF3)
		End If
	End Function
	''' <summary>
	''' An empty CurrentFloor or "四楼" yields value, and "三楼" yields valueF3. Any other floor leaves
	''' result unassigned, so Nothing is returned.
	''' </summary>
	Public Function PickByFloor(value As Object, valueF3 As Object) As Object
        Dim result As Object
        If GlobalVars.CurrentFloor = "" Or GlobalVars.CurrentFloor = "四楼" Then
            result = value
        ElseIf GlobalVars.CurrentFloor = "三楼" Then
            result = valueF3
        End If
        Return result
    End Function
	Public Function GetServiceName() As String
        Return ChooseValue("CCMService", "CCMServiceF3")
	End Function
	''' <summary>
	''' A company of 3 selects the first name pair, and any other number, including the default 2,
	''' selects the second. Each pair has identical default and F3 entries, so the floor never
	''' changes the result.
	''' </summary>
	Public Function GetCompanyName(Optional company As Integer = 2) As String

        If company.Equals(3) Then
            Return ChooseValue("示例網絡集團", "示例網絡集團")
        Else
            Return ChooseValue("樣本光學", "樣本光學")
        End If

    End Function
	''' <summary>
	''' Without filterValue, the default filter is returned and filterField is ignored. Otherwise
	''' the field and value are placed between the prefix, operator and suffix of whichever floor
	''' set is chosen.
	''' </summary>
	Public Function GetFilterSql(Optional filterValue As String = Nothing, Optional filterField As String = Nothing) As String
		Dim result As Object
		If filterValue Is Nothing Then
            result = GlobalVars.DefaultFilter
        Else
            result = ChooseValue(GlobalVars.FilterPrefix & filterField & GlobalVars.FilterOperator & filterValue & GlobalVars.FilterSuffix, GlobalVars.FilterPrefixF3 & filterField & GlobalVars.FilterOperatorF3 & filterValue & GlobalVars.FilterSuffixF3)
        End If
        Return result
	End Function
    Public Sub FillFirmList()
        ' The head and tail call PickByFloor directly, so the floor decides the SQL even for users
        ' whom ChooseValue would give the default.
        Dim sql As Object = PickByFloor(GlobalVars.FirmListSql, GlobalVars.FirmListSqlF3)
        sql &= PickByFloor(GlobalVars.FirmListSqlTail, GlobalVars.FirmListSqlTailF3)
        mOwner.FillDNFillDisplay(sql, New String() {GlobalVars.FirmDisplayField}, mOwner.chkCboEditFirmNo, Nothing)
    End Sub
    Public Sub BrowseRecords()
        ' The browse query is the company name followed directly by the service name.
        Dim sql As String = GetCompanyName()
        sql &= GetServiceName()


		Dim frm As New FrmCommonBrowse

        With frm
            .pcBrowFormCap = GlobalVars.BrowseCaptionPrefix & mOwner.Text
            .pcColWidth = GlobalVars.ColumnWidths
            .pcBrowQuery = sql
            ' The column 2 F3 variant here is Column2BrowseF3, while SearchRecords uses Column2F3.
            .pcBrowseInputString = ChooseValue(GlobalVars.Column1, GlobalVars.Column1F3) & GlobalVars.BrowseSeparator & ChooseValue(GlobalVars.Column2, GlobalVars.Column2BrowseF3) & GlobalVars.BrowseSeparator & ChooseValue(GlobalVars.Column3, GlobalVars.Column3F3) & GlobalVars.BrowseSeparator & ChooseValue(GlobalVars.Column4, GlobalVars.Column4F3)
            .mbmultivalue = True
            Dim a1 = .ShowDialog(mOwner)

            If .pcBrowRetString Is Nothing Then
            Else
                Dim str As String() = Split(.pcBrowRetString, GlobalVars.BrowseSeparator)

                ' At least two parts are needed: part 1, wrapped in the find prefix and suffix, is
                ' the first FindIndex argument, and part 0 is the second.
                If str.Count > 1 Then
                    Dim scre As String = GlobalVars.FindPrefix & str(1) & GlobalVars.FindSuffix
                    mOwner.FindIndex(scre, str(0), True, False)

                End If

            End If


        End With

    End Sub
	Public Sub SearchRecords()
        Dim sql As String = ChooseValue(GlobalVars.SearchSql, GlobalVars.SearchSqlF3)
        Dim frm As New frmCommonSearch
        frm.pcSearchFormCap = GlobalVars.SearchCaptionPrefix & mOwner.Text
        With frm
            .pcColWidth = GlobalVars.ColumnWidths
            .Height = 348
            .Width = 1000
            .SearchSQL = sql
            .OrderBy = mOwner.GetOrderBy()

            .SearchFiledsList = GlobalVars.SearchItem1 & ChooseValue(GlobalVars.Column1, GlobalVars.Column1F3) & GlobalVars.SearchSeparator & GlobalVars.SearchItem2 & ChooseValue(GlobalVars.Column2, GlobalVars.Column2F3) & GlobalVars.SearchSeparator & GlobalVars.SearchItem3 & ChooseValue(GlobalVars.Column3, GlobalVars.Column3F3) & GlobalVars.SearchSeparator & GlobalVars.SearchItem4 & ChooseValue(GlobalVars.Column4, GlobalVars.Column4F3) & GlobalVars.SearchItemEnd

            Dim dialog = .ShowDialog(mOwner)
        End With
        Dim str As String() = Split(frm.pcSearchRetString, GlobalVars.SearchSeparator)
        ' A result that splits into fewer than two parts leaves the owner's current record
        ' unchanged.
        If str.Count > 1 Then
            mOwner.FindIndex(String.Format(GlobalVars.FindFormat, str(1)), str(0), True, False)
        End If

    End Sub
End Class
End Namespace
