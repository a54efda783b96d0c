' Loads one row of automatic-process settings for the current company and server and copies its
' columns into private string fields of the form. The SQL text comes from zensaTroSetting and runs
' through VarSystem.SearchData, so zensaTroSetting must be assigned before LoadAutoProcessSetting
' is called. Any failure is reported through VarSystem.ShowError rather than thrown.
Imports System.IO.Compression
Imports System.ServiceModel
Imports CCMService.Authentication
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils.Controls
Imports DevExpress.Utils.Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Frames
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Frames.Internal
Imports DevExpress.Utils.Validation
Imports DevExpress.Utils.Window
Imports DevExpress.XtraBars.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraVerticalGrid.Layout
Imports DevExpress.LookAndFeel.DesignService
Imports DevExpress.Spreadsheet.Localization
Imports DevExpress.XtraSpreadsheet.Forms
Imports System.Text.Json
Imports DevExpress.XtraSpreadsheet.Forms.Utils
Imports DevExpress.Export
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraDataLayout
Imports DevExpress.XtraDataLayout.Internal
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraCharts.Drawing
Imports System.Data.SqlClient
Imports LdSchil
Imports DevExpress.DataAccess.Sql

Partial Public Class frmexpdata
	Inherits DevExpress.XtraEditors.XtraForm



	''' <summary>
	''' These fields hold only what the last successful LoadAutoProcessSetting call read. They stay
	''' Nothing until a row is found, and a query with no rows leaves earlier values in place.
	''' </summary>
	Private ip_l_port_vixel As String
	Private port As String
	Private userid As String
	Private passwordid As String
	Private addres As String
	Private db_name As String
	Private ip_f_com As String
	Private ip_send As String
	Private setting09 As String
	Private setting10 As String
	Private setting11 As String
	Private setting12 As String
	Private setting13 As String
	Private setting14 As String
	Private setting15 As String
	Private setting16 As String
	Private setting17 As String
	Private setting18 As String
	Private My_server As String

	Private zensaTroSetting As clsMasterClientsetting

	Private Sub LoadAutoProcessSetting()

		Try
			Dim dtdata As New DataTable
			Dim sql As String = ""
			dtdata = New DataTable
			' The company number and server code from VarSystem, plus the literal 2, select which
			' settings record is queried.
			sql = zensaTroSetting.getAutoprocesssetting(VarSystem.CComp_NO, 2, VarSystem.CServer_code)
			dtdata = VarSystem.SearchData(sql, VarSystem.CServer_code)
			' Only the first row is used. A Nothing table or an empty result skips every
			' assignment.
			If dtdata IsNot Nothing AndAlso dtdata.Rows.Count > 0 Then

				' ToString turns a DBNull cell into an empty string, so null columns become "". A
				' missing column name throws and jumps to the Catch, leaving the fields already
				' assigned in that call changed.
				ip_l_port_vixel = dtdata.Rows(0)("IP_L_PORT_VIXEL").ToString.Trim
				userid = dtdata.Rows(0)("Userid").ToString.Trim
				passwordid = dtdata.Rows(0)("Passwordid").ToString.Trim
				addres = dtdata.Rows(0)("Addres").ToString.Trim
				db_name = dtdata.Rows(0)("db_name").ToString.Trim
				ip_f_com = dtdata.Rows(0)("With_f_com").ToString.Trim
				ip_send = dtdata.Rows(0)("ip_send").ToString.Trim
				port = dtdata.Rows(0)("Port").ToString.Trim
				setting09 = dtdata.Rows(0)("SETTING_09").ToString.Trim
				setting10 = dtdata.Rows(0)("SETTING_10").ToString.Trim
				setting11 = dtdata.Rows(0)("SETTING_11").ToString.Trim
				setting12 = dtdata.Rows(0)("SETTING_12").ToString.Trim
				setting13 = dtdata.Rows(0)("SETTING_13").ToString.Trim
				setting14 = dtdata.Rows(0)("SETTING_14").ToString.Trim
				setting15 = dtdata.Rows(0)("SETTING_15").ToString.Trim
				setting16 = dtdata.Rows(0)("SETTING_16").ToString.Trim
				setting17 = dtdata.Rows(0)("SETTING_17").ToString.Trim
				setting18 = dtdata.Rows(0)("SETTING_18").ToString.Trim
				' Unlike the other fields, this value is not trimmed, so surrounding spaces are
				' kept.
				My_server = dtdata.Rows(0)("My_server").ToString
			End If
		Catch ex As Exception
			' The error is shown to the user and the method returns normally, so callers cannot
			' tell whether loading succeeded.
			VarSystem.ShowError(ex, Me)
		End Try

	End Sub

End Class
