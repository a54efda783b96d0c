' Lists brokerage scheme records and lets the user step through them with a navigator, and fills a
' firm lookup whose validated value loads four detail grids of scheme data. FillDisplay fetches
' the scheme list into the shared dtBrokscheme table, and the navigator handler reads that same
' table to pick a row and pass its first column to Display. When the firm lookup passes
' validation, svFillPLDetails first fetches a single id for the chosen firm, then uses it in four
' more fetches, one for each grid. Option Compare Text makes the string comparisons below, such as
' the status-code check, ignore case.
Option Compare Text

Imports TORVEDOR
Imports System.ComponentModel

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors

Imports System.Math

Imports System.Data.OleDb
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports CCMService.Common
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region " Variables"
    ''' <summary>
    ''' Every handler calls through these helpers, so each must hold an instance before the form
    ''' raises events; otherwise the call throws and the Catch shows the error.
    ''' </summary>
    Dim objCommFunc As LDcommonFunctions
    Dim objMasterNew As clsMasterother
    Dim objclsLdmasterdetails As clsLdmasterdetails

#End Region

#Region " Fill Display"
    Private Sub FillDisplay()
        Dim strMsg As String = ""
        Dim strgetbrokscheme As String
        Try
            strgetbrokscheme = objMasterNew.getBrokerageschemeMaster(glCompCode, 1, "", "", "", "", CurrentYear)
            dtBrokscheme = ToDataTable(strgetbrokscheme, clientElement, gEnterPrise, gSeparator(0), strMsg, CurrentYear)
            ' The first two characters of the trimmed message are a status code, and the text from
            ' index 2 onward is what the user sees. A message shorter than two characters makes
            ' Substring throw, which the Catch then reports.
            If strMsg.Trim.Substring(0, 2) <> gstrDataFetchSuccess Then
                XtraMessageBox.Show(strMsg.Trim.Substring(2), gMessageCaption & " " & Me.Text, MessageBoxButtons.OK)
                Exit Try
            End If
            ' The navigator is only bound when rows exist. An empty result leaves any earlier
            ' binding in place.
            If Not dtBrokscheme Is Nothing Then
                If dtBrokscheme.Rows.Count > 0 Then
                    Me.DNFillDisplay.DataSource = dtBrokscheme.DefaultView
                End If
            End If
        Catch ex As Exception
            DisplayError(ex, Me)
        End Try
    End Sub

#End Region
#Region " Navigator Button click"
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' Starts from the navigator's current position. Button types not listed below leave it
            ' unchanged.
            Dim intrownum As Integer = Me.DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString()
                Case NavigatorButtonConstants.First : intrownum = 0
                Case NavigatorButtonConstants.Last : intrownum = dtBrokscheme.Rows.Count - 1
                Case NavigatorButtonConstants.Next : intrownum = intrownum + 1
                Case NavigatorButtonConstants.Prev : intrownum = intrownum - 1
            End Select
            ' Moves past either end are dropped here. For example, with 5 rows and the position at
            ' 4, Next gives 5, which fails the bound of 4, so nothing is cleared or shown.
            If (intrownum >= 0 And intrownum <= dtBrokscheme.Rows.Count - 1) Then
                ' Controls are cleared before Display so that fields from the previous row do not
                ' remain for the new one.
                objCommFunc.LD_ClearControls(Me)
                Display(dtBrokscheme.Rows(intrownum).Item(0).ToString)
            End If
        Catch ex As Exception
            DisplayError(ex, Me)
        End Try
    End Sub
#End Region
#Region " maximize "
    Private Sub frmBrokscheme_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            Dim objfrmpom As frmMenu
            ' On maximize, the menu form's logo picture, panels and motto label are sent behind
            ' other controls.
            If (Me.WindowState = FormWindowState.Maximized) Then
                objfrmpom = My.Forms.frmMenu
                objfrmpom.PicApexLogo.SendToBack()
                objfrmpom.PnlCntrApexlogo.SendToBack()
                objfrmpom.lblapexMoto.SendToBack()
                objfrmpom.PnlApexMoto.SendToBack()
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                objfrmpom = My.Forms.frmMenu
            End If
        Catch ex As Exception
            DisplayError(ex, Me)
        End Try

    End Sub
#End Region
#Region " Firm Change"
    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Dim strMsg As String = ""
        Dim strallfirmnumber As String = ""
        Try
            ' The setup runs only while the lookup has no data source. If the handle is created
            ' again, columns are not added twice and the data is not fetched again.
            If sender.properties.datasource Is Nothing Then
                strallfirmnumber = objclsLdmasterdetails.getALLFirmnumber(glCompCode, 4, CurrentYear)
                Dim dtFirmnumber As DataTable = ToDataTable(strallfirmnumber, clientElement, gEnterPrise, gSeparator(0), strMsg, CurrentYear)
                sender.properties.datasource = dtFirmnumber.DefaultView()
                sender.properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                sender.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                sender.properties.bestfitmode = False
                sender.properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firm_name", 20, "Name"))
                sender.properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firm_no", 10, "Firm Number"))
                ' Users see and autocomplete on firm_name, while EditValue holds firm_no. That
                ' column stays hidden but is the value member, so later code receives the firm
                ' number.
                sender.properties.displaymember = "firm_name"
                sender.properties.valuemember = "firm_no"
                sender.properties.Columns("firm_no").Visible = False
            End If
        Catch ex As Exception
            DisplayError(ex, Me)
        End Try
    End Sub

    Private Sub leFirm_Validating(sender As Object, e As CancelEventArgs) Handles leFirm.Validating

        ' Convert.ToString turns a Nothing EditValue into an empty string, so a cleared lookup
        ' skips the detail load instead of throwing.
        If Convert.ToString(leFirm.EditValue).Trim <> "" Then
            svFillPLDetails(leFirm.EditValue.ToString.Trim, "")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Fills the delivery, jobbing, extra and turnover grids for the firm number in accclient. The
    ''' grids are made editable first, so they accept edits even when a fetch fails partway through.
    ''' </summary>
    Private Sub svFillPLDetails(ByVal accclient As String, ByRef pstMarket As String)
#Region "Variable declaration"

        Dim stsale As String = ""
        Dim strMsg As String = ""
        Dim marketnumber As String = ""
        Dim dtsale As DataTable
        Dim clientcount As Integer = 0
        Dim count As Integer = 0
        Dim phclntid As String = ""

#End Region


        Try

            grvwldjobbingbrokerage.OptionsBehavior.Editable = True
            grvwlddeliverybrokerage.OptionsBehavior.Editable = True
            grvwextrabrokerage.OptionsBehavior.Editable = True
            grvwldturnoverbrokerage.OptionsBehavior.Editable = True

            ' Mode 7 is keyed by the lookup's raw EditValue. Only the first cell of the first row
            ' is kept, as phclntid. With no rows, phclntid stays empty and is still passed to the
            ' four mode 2 fetches below.
            stsale = objMasterNew.getBrokerageschemeMaster(glCompCode, 7, "", "", CStr(leFirm.EditValue), "", CurrentYear) ' GET Scheme 
            dtsale = ToDataTable(stsale, clientElement, gEnterPrise, gSeparator(0), strMsg, CurrentYear)

            If dtsale.Rows.Count > 0 Then
                phclntid = dtsale.Rows(0)(0).ToString.Trim
            End If
            dtsale = Nothing

            ' The category strings passed here, "deliery", "jobbing", "extra" and "turnover", are
            ' the only difference between the four mode 2 fetches.
            stsale = objMasterNew.getBrokerageschemeMaster(glCompCode, 2, "", phclntid, accclient, "deliery", CurrentYear) ' Get  Scheme Details for Delivery
            dtsale = ToDataTable(stsale, clientElement, gEnterPrise, gSeparator(0), strMsg, CurrentYear)

            ' A grid is rebound only when rows come back. An empty result clears that grid.
            If dtsale.Rows.Count > 0 Then
                grconlddeliverybrokerage.DataSource = dtsale.DefaultView
                ' FormatGrid runs only after a successful rebind, so an emptied grid keeps its
                ' earlier column layout settings.
                FormatGrid("deleiverybrokerage")
            Else
                grconlddeliverybrokerage.DataSource = Nothing
            End If


            ' This runs after the delivery grid is bound and before the other three grids are
            ' fetched.
            SetRepoGridLookupEdit("sch_no", accclient, "")

            dtsale = Nothing
            stsale = objMasterNew.getBrokerageschemeMaster(glCompCode, 2, "", phclntid, accclient, "jobbing", CurrentYear)        'Get Scheme Details for Jobbing
            dtsale = ToDataTable(stsale, clientElement, gEnterPrise, gSeparator(0), strMsg, CurrentYear)
            If dtsale.Rows.Count > 0 Then
                grconldjobbingbrokerage.DataSource = dtsale.DefaultView
                FormatGrid("jobbingbrokerage")
            Else
                grconldjobbingbrokerage.DataSource = Nothing
            End If
            stsale = objMasterNew.getBrokerageschemeMaster(glCompCode, 2, "", phclntid, accclient, "extra", CurrentYear)        'Get Scheme Details for extra
            dtsale = ToDataTable(stsale, clientElement, gEnterPrise, gSeparator(0), strMsg, CurrentYear)
            If dtsale.Rows.Count > 0 Then
                grconldextrabrokerage.DataSource = dtsale.DefaultView
                FormatGrid("extrabrokerage")
            Else
                grconldextrabrokerage.DataSource = Nothing
            End If

            dtsale = Nothing
            stsale = objMasterNew.getBrokerageschemeMaster(glCompCode, 2, "", phclntid, accclient, "turnover", CurrentYear) 'Get Scheme Details for Turn Over
            dtsale = ToDataTable(stsale, clientElement, gEnterPrise, gSeparator(0), strMsg, CurrentYear)
            If dtsale.Rows.Count > 0 Then
                grconldturnoverbrokerage.DataSource = dtsale.DefaultView
                FormatGrid("turnoverbrokerage")
            Else
                grconldturnoverbrokerage.DataSource = Nothing
            End If
        Catch ex As Exception

            ' Passes Nothing rather than Me as the owner. Any grid bound before the failure keeps
            ' its new data, and the grids after it keep their old data.
            DisplayError(ex, Nothing)

        End Try
    End Sub

End Class
