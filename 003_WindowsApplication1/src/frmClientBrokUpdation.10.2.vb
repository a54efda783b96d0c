' Asks for confirmation, runs a stored procedure that deletes one brokerage detail for the common
' client, then removes that row from the grid chosen by the delete option. Option Compare Text
' makes the string comparisons below ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmClientBrokUpdation
	Inherits DevExpress.XtraEditors.XtraForm
	Implements IMenuDetails

	Private Sub deleterow()
		Try
			Dim lcMsg As String = CStr(XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo))
			If lcMsg = vbYes Then
				If lcvaliduptodate = "31/12/2999" Then
					XtraMessageBox.Show("Record with Valida Upto 31/12/2999 can not deleted", Me.Text)
					Exit Sub
				End If

				' Each parameter packs a name, two flags and a value, separated by ¥.
				Dim loexecparam As New ArrayList
				With loexecparam
					.Add("Oresult¥O¥C¥")
					.Add("icUact¥I¥C¥D")
					.Add("incommonclientnumber¥I¥N¥" & CStr(mncomclnumber))
					.Add("icdeleteoption¥I¥C¥" & CStr(lcdeleteoption))
					.Add("lcdeleterowid¥I¥C¥" & CStr(lcdeleterowid))
				End With
				WaitForm.Instance("Loading...", Nothing) = False
				Dim lcMastRes As String = LD_ExecProcedure("ZENSATRO.PK_MODIFICATIONMASTER.sp_deletebrokdetail",
					  loexecparam, gcUserId, gcUserPass, gcDataString(0)(0), 1)

				' Only a reply starting with "99" counts as success. Any other reply shows its
				' text after those two characters, and the grids stay unchanged.
				If lcMastRes.Substring(0, 2) <> "99" Then
					XtraMessageBox.Show(lcMastRes.Substring(2), "Save", MessageBoxButtons.OK)
					Exit Sub
				End If

				' If no option matches, the database delete has still run, but no grid row is
				' removed.
				If lcdeleteoption = "jobbing" Then
					grvwldjobbingbrokerage.DeleteRow(lnrowid)
				ElseIf lcdeleteoption = "delivery" Then
					grvwlddeliverybrokerage.DeleteRow(lnrowid)
				ElseIf lcdeleteoption = "turn" Then
					grvwldturnoverbrokerage.DeleteRow(lnrowid)
				ElseIf lcdeleteoption = "extra" Then
					grvwextrabrokerage.DeleteRow(lnrowid)
				End If
			End If

		Catch ex As Exception
			CatchOperations(ex, Me)
		End Try
	End Sub

	Public Delegate Sub frmBrowseEventHandler()
	Public Delegate Sub frmEditEventHandler()
	Public Delegate Sub frmExitEventHandler()
	Public Delegate Sub frmFindEventHandler()
	Public Delegate Sub frmRefreshEventHandler()
	Public Delegate Sub frmSaveEventHandler()

End Class
