' Supports a client-master form: it keeps the main form's logo panels behind this form, checks
' bank rows in a grid for duplicates, lets the user pick a bank from a common browse dialog, and
' asks the data layer whether an LD account combination already exists. The picked MICR and IFSC
' are written into one of two user controls on frmone, chosen by the caption passed in. mbLDAccNO
' reads the shared fields cclientcode and cFlagADD and the LD terminal ID text box, so those must
' be set before it runs. Option Compare Text makes every string comparison with = or <> here
' case-insensitive, and the duplicate checks depend on that.
Option Compare Text
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports CCMService.Entity
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.Tutorials
Imports DevExpress.XtraBars
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraRichEdit.Commands
Imports System.ServiceModel
Imports CCMService.Common
Imports LDSchil.MainApplication
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Text
Imports CCMService.Authentication
Imports System.Net.Sockets
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Security
Imports DevExpress.XtraEditors.Popup
Imports System.Diagnostics.Eventing

Partial Public Class FrmClientMaster_New
	Inherits DevExpress.XtraEditors.XtraForm
	Implements IMenuDetails

#Region ""

	Friend cclientcode As String
	Friend cFlagADD As String

#End Region

	Private Sub FrmClientMaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

		' Only normal or maximized states push the main form's logo panels back; minimizing does
		' nothing.
		If (Me.WindowState = FormWindowState.Maximized) Or (Me.WindowState = FormWindowState.Normal) Then

			My.Forms.FrmMain.PicApexLogo.SendToBack()
			My.Forms.FrmMain.PnlCntrApexlogo.SendToBack()
			My.Forms.FrmMain.lblapexMoto.SendToBack()
			My.Forms.FrmMain.PnlApexMoto.SendToBack()

		ElseIf (Me.WindowState = FormWindowState.Minimized) Then


		End If


	End Sub
	''' <summary>
	''' Returns True when no checked row is rejected. For each row whose marker column, formatted,
	''' differs from the given value, it looks through the other rows for one with the same name,
	''' MICR and serial. A match that carries the marker counts as a duplicate and keeps True; a
	''' match without it sets False. Reaching the last row with no marked match also sets False,
	''' unless that last row is row i itself. Example: rows A and B share all three values and only
	''' B is marked, so checking A finds B, the count becomes 1 and the result stays True.
	''' </summary>
	Private Function mbDupliChkLDMbankEntry(ByRef lrSender As DevExpress.XtraGrid.Views.Grid.GridView) As Boolean
		Dim lbFlag As Boolean
		Try


			Dim pcBankName, pcBankMICR As String
			Dim pnDupliCount As Integer = 0
			Dim pnSerialNo As Integer

			pcBankName = ""
			pcBankMICR = ""
			pnSerialNo = 0

			Dim pnRowCount As Integer
			lbFlag = True
			' The outer bound comes from the bound table's row count, but the inner loop uses the
			' view's RowCount.
			pnRowCount = mnGetRowcount_TVtoDt(lrSender)
			For i As Integer = 0 To pnRowCount - 1
				If Format((lrSender.GetRowCellValue(i, StringTable.GetString(1530149))), StringTable.GetString(1238486)) <> (StringTable.GetString(1692631)) Then
					pnDupliCount = 0
					pcBankName = CType(lrSender.GetRowCellValue(i, StringTable.GetString(1529905)), String)
					pcBankMICR = CType(lrSender.GetRowCellValue(i, StringTable.GetString(1529986)), String)

					pnSerialNo = CType(lrSender.GetRowCellValue(i, StringTable.GetString(1532003)), Integer)

					For j As Integer = 0 To lrSender.RowCount - 1
						If j <> i Then
							If lrSender.GetRowCellValue(j, StringTable.GetString(1529905)) = pcBankName And lrSender.GetRowCellValue(j, StringTable.GetString(1529986)) = pcBankMICR And lrSender.GetRowCellValue(j, StringTable.GetString(1532003)) = pnSerialNo Then
								If lrSender.GetRowCellValue(j, StringTable.GetString(1530149)) = StringTable.GetString(1692631) Then
									lbFlag = True
									pnDupliCount = pnDupliCount + 1
									Exit For
								Else
									lbFlag = False
								End If
							Else
								If j = lrSender.RowCount - 1 And pnDupliCount = 0 Then
									lbFlag = False
									Exit For
								End If
							End If
						Else
						End If
					Next j
					' Stops at the first row that was rejected, so the message names that row's
					' bank.
					If lbFlag = False And pnDupliCount = 0 Then Exit For
				Else
				End If
			Next i

			If lbFlag = False And pnDupliCount = 0 Then
				Dim pnanswer As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(2725531) + pcBankName + (StringTable.GetString(2725606)) +
															   pcBankMICR + (StringTable.GetString(70295)) + lrSender.Name, (StringTable.GetString(2725637)))
			End If
		Catch ex As Exception
			' lbFlag was set to True before the loop, so an exception returns whatever value it
			' held at that moment.
			CommonException(ex, Nothing)
		End Try
		Return lbFlag
	End Function
	''' <summary>
	''' The function value is never assigned when DataSource is Nothing, so it returns 0 and the
	''' caller's loop runs no times.
	''' </summary>
	Private Function mnGetRowcount_TVtoDt(ByRef lrSender As DevExpress.XtraGrid.Views.Grid.GridView) As Integer
		'if gridview is already bind with dataview then call this function to get row count
		If lrSender.DataSource IsNot Nothing Then
			mnGetRowcount_TVtoDt = (TryCast(lrSender.DataSource, DataView)).ToTable().Rows.Count
		Else
		End If
	End Function
	Friend Sub mpDispCommMstBrowse(Optional ByVal pcBrOwEFormCap As String = "")
		Try
			Dim loCmnBrw As New FrmCommonBrowse
			Dim pcQry As String = ""

			pcQry = (StringTable.GetString(1712088))
			pcQry &= (StringTable.GetString(1712456)) 'Bank Name
			pcQry &= (StringTable.GetString(1712569)) 'IFSc Code
			pcQry &= (StringTable.GetString(1712670)) 'Bank MICR
			pcQry &= (StringTable.GetString(1712808)) 'Bank Branch
			pcQry &= (StringTable.GetString(1712913)) 'Bank Address

			' The session value from Rnd() is appended and the query logged before encryption, so
			' the log holds the plain query.
			If pnRptFlag = 1 Then
				pcSess_Id = Rnd()
				pcQry = pcQry & StringTable.GetString(38018) & pcSess_Id
				CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, StringTable.GetString(38023) & pcQry)
				pcQry = CommonCryptoEngine.EncryptSql(pcQry, StringTable.GetString(38056))
			End If
			loCmnBrw.pcBrowFormCap = (StringTable.GetString(1142649))
			loCmnBrw.Width = 100
			loCmnBrw.pcBrowQuery = pcQry
			loCmnBrw.mbmultivalue = True
			Dim btn As DialogResult
			loCmnBrw.StartPosition = FormStartPosition.Manual
			loCmnBrw.Location = New Point(100, 200)
			btn = loCmnBrw.ShowDialog(Me)


			Dim pcvalues() As String
			pcvalues = Split(loCmnBrw.pcBrowRetString, (StringTable.GetString(4386)))

			' Runs even when the user picked nothing, so focus always follows pnNetPosition.
			frmone.loUsrLDDetails.grVwDebarredEntity.FocusedRowHandle = loCmnBrw.pnNetPosition

			If loCmnBrw.pcBrowRetString = "" Then

			Else
				' The caption decides the target: the multi-firm control for one value, the LD
				' details control for any other.
				If pcBrOwEFormCap = (StringTable.GetString(1763965)) Then
					frmone.loUsrMultiFirm.ctxtMFbankmicr.Text = loCmnBrw.pcBrowRetString.ToString.Trim

					' Row 0's IFSC cell is filled only when it is blank, so a value already
					' entered is kept.
					If (frmone.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(0, StringTable.GetString(1538955))).ToString.Trim = "" Or (frmone.loUsrMultiFirm.grVwMFBankDetails.GetRowCellValue(0, StringTable.GetString(1538955))).ToString.Trim() Is Nothing Then
						frmone.loUsrMultiFirm.grVwMFBankDetails.SetRowCellValue(0, StringTable.GetString(1538955), loCmnBrw.pcBrowRetStringifsc.ToString.Trim)
					End If
				Else
					frmone.loUsrLDDetails.ctxtldbankmicrcode.Text = loCmnBrw.pcBrowRetString.ToString.Trim
					If (frmone.loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1538955))).ToString.Trim = "" Or (frmone.loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, StringTable.GetString(1538955))).ToString.Trim() Is Nothing Then
						frmone.loUsrLDDetails.grVwldbankdetails.SetRowCellValue(0, StringTable.GetString(1538955), loCmnBrw.pcBrowRetStringifsc.ToString.Trim)

					End If


				End If

			End If
		Catch ex As Exception
			CommonException(ex, Me)
		End Try
	End Sub
	''' <summary>
	''' Returns False, the default, when there is no client code, when cFlagADD equals the given
	''' value, on an exception, or when the data layer reports a duplicate. Only a success code from
	''' CheckDuplicateCon yields True. The ByRef arguments are read but never changed.
	''' </summary>
	Private Function mbLDAccNO(ByRef pcLD As String, ByRef pcLDCertNO As String, ByRef pcLDClientCode As String) As Boolean
		If cclientcode = "" Then
			Exit Function
		End If
		Dim pcBnkVouQuery As String = ""
		Dim pcBnkArr = New ArrayList()
		If cFlagADD = StringTable.GetString(68899) Then
			Exit Function
		Else
		End If
		Try
			' The list holds condition fragments built from the client code, certificate number,
			' LD value, trimmed terminal ID and common client number.
			Dim I As Integer = pcBnkArr.Add((StringTable.GetString(68702)))
			pcBnkArr.Add((StringTable.GetString(748119)) + cclientcode)
			Dim J As Integer = pcBnkArr.Add((StringTable.GetString(1896447)) + pcLDCertNO)
			Dim K As Integer = pcBnkArr.Add((StringTable.GetString(2714339)) + pcLD)
			Dim L As Integer = pcBnkArr.Add((StringTable.GetString(2725704)) + frmone.loUsrLDDetails.ctxtldterminalID.Text.Trim)
			pcBnkArr.Add((StringTable.GetString(1929342)) & mnpcommonclientnumber)

			Dim pcresult As String = Dataaccess.CheckDuplicateCon((StringTable.GetString(2725735)), pcBnkArr, NetConnectionObj, ConnectionObj, tconnection(0), 1)
			' The first two characters are a status code and the rest is the message shown to the
			' user; a result shorter than two characters throws, which is caught and returns
			' False.
			If pcresult.Substring(0, 2) = (StringTable.GetString(2104)) Then
			Else
				Dim pnAnswer As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(pcresult.Substring(2), (StringTable.GetString(1127371)) & Text, MessageBoxButtons.OK)
				mbLDAccNO = False
				Exit Function
			End If
			pcBnkArr.Clear()
			mbLDAccNO = True
		Catch ex As Exception
			CommonException(ex, Nothing)
		End Try
	End Function
End Class
