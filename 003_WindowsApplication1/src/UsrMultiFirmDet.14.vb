' Runs when the beneficiary account box is validated and copies the entered depository participant
' code, ID and beneficiary account into the MF depository grid. It either builds a new row with
' default values or writes into row 0. In add mode with the MF update flag at "0", it queries
' holder details for the firm in gfrmClientMaster.mcdpfirmcode both before and after the row is
' written. When rows come back, it asks the client master form to show CDSL and/or NSDL
' beneficiary IDs, chosen by lngCMBRMS. The form shares state with the client master form through
' its lnrowfind, lnupdrow, dslthrd and mcdpfirmcode fields. Option Compare Text makes every string
' comparison below case-insensitive, so "EDIT", "Active" and "0" match in any case.
Option Compare Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports System.ComponentModel
Imports System.Data.DataTableExtensions
Imports DevExpress.Printing.Core.PdfExport.Metafile
Imports DevExpress.Pdf.Xmp
Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtMFBenaccount_Validating(sender As Object, e As CancelEventArgs) Handles ctxtMFBenaccount.Validating
        ' The handler does nothing while the client master's glsIsMICLIENT is empty.
        If gfrmClientMaster.glsIsMICLIENT = "" Then Exit Sub

        Try
            Dim sqllstr As String = "", dqlstr As String = "", DtMem As New DataTable
            grVwMFDpDetails.Focus()
            ' The duplicate-firm check runs only in EDIT mode on a grid with rows, so add mode
            ' always goes on to write.
            If glsUPDMODE = "EDIT" Then
                If grVwMFDpDetails.RowCount > 0 Then
                    gfrmClientMaster.lnrowfind = 0
                    ' LocateByValue returns a negative handle when the firm is not in the grid.
                    ' Any handle of zero or above returns early, so a match on row 0 also
                    ' returns.
                    gfrmClientMaster.lnrowfind = Me.grVwMFDpDetails.LocateByValue("DPCOMPCODE", lemfdpfirmedit.EditValue)
                    If gfrmClientMaster.lnrowfind >= 0 Then Return
                End If
            End If

            ' DP code and DP ID must both be non-blank after trimming, or nothing further happens.
            ' The beneficiary account text itself is not checked.
            If ctxtMFDPCode.Text.Trim <> "" And ctxtMFDPID.Text.Trim <> "" Then

                ' The grid is opened for editing and row adding ahead of the row writes below.
                grVwMFDpDetails.OptionsBehavior.Editable = True
                grVwMFDpDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True

                ' SetDPPoa receives the DP code, DP ID and selected firm before any grid row is
                ' touched.
                gfrmClientMaster.SetDPPoa(ctxtMFDPCode.Text, ctxtMFDPID.Text, lemfdpfirmedit.EditValue)

                ' This is the first holder lookup, made before the grid row is written. The same
                ' block runs again after the write.
                If glsADDMODE = "Active" AndAlso glsMFUPDMODE = "0" Then
                    If grVwMFDpDetails.RowCount = 0 Then gfrmClientMaster.InitializeMF("1063270524hsr4c")
                    DtMem = Nothing
                    grVwMFDpDetails.OptionsBehavior.Editable = True
                    ' lnupdrow becomes the last row index. For example, with 3 rows it is 2.
                    gfrmClientMaster.lnupdrow = grVwMFDpDetails.RowCount - 1
                    sqllstr = ""
                    sqllstr = sqllstr + "SELECT a."
                    ' DECODE with no default gives hldtype '0' when string2 is empty (null in
                    ' Oracle), '2' when it is '2', and null for any other value.
                    sqllstr = sqllstr + "hldtheehoof,decode(string2,'','0','2',a.string2) hldtype,hldbenaccno "
                    sqllstr = sqllstr + "from hldthrdets a "
                    ' Single quotes in the firm code are doubled to keep the SQL literal intact,
                    ' so O'B becomes O''B.
                    sqllstr = sqllstr + "where a.HLDTACCNO ='" & Replace(gfrmClientMaster.mcdpfirmcode, "'", "''") & "' "

                    ' Only when lngtxndocid is 1 is the shard filter appended. The text is logged
                    ' at debug level and then passed through EncryptSql before it is sent. Other
                    ' values send the plain SQL.
                    If lngtxndocid = 1 Then
                        ' Rnd returns a Single in the range 0 to below 1, and it is stored in the
                        ' shared gnshardkey.
                        gnshardkey = Rnd()
                        sqllstr = sqllstr + "and a.shardkey=" & gnshardkey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "sqllstr is " & sqllstr)
                        sqllstr = CCMService.Common.CommonCryptoEngine.EncryptSql(sqllstr, "<DB_CRYPT_KEY>")
                    End If

                    ' The result lands in the client master's dslthrd, and dqlstr is passed empty.
                    gfrmClientMaster.dslthrd = gobjDMLService.executeSelect(sqllstr, strdbkey, strdbiv, glsDBParams(0), dqlstr, lngtxndocid)
                    If gfrmClientMaster.dslthrd IsNot Nothing Then
                        If gfrmClientMaster.dslthrd.Rows.Count > 0 Then
                            gfrmClientMaster.lnrowfind = Me.grVwMFDpDetails.LocateByValue("DPCOMPCODE", lemfdpfirmedit.EditValue)
                            ' In this first pass, IDs are shown only when the firm is not yet in
                            ' the grid. lngCMBRMS 1 or 7 shows both CDSL and NSDL, 3 shows CDSL
                            ' only, 5 shows NSDL only, and any other value shows nothing.
                            If gfrmClientMaster.lnrowfind < 0 Then
                                If lngCMBRMS = 1 Or lngCMBRMS = 7 Then
                                    gfrmClientMaster.ShowMFCDSLBenId(gfrmClientMaster.mcdpfirmcode)
                                    gfrmClientMaster.ShowMFNSDLBenId(gfrmClientMaster.mcdpfirmcode)
                                ElseIf lngCMBRMS = 3 Then
                                    gfrmClientMaster.ShowMFCDSLBenId(gfrmClientMaster.mcdpfirmcode)
                                ElseIf lngCMBRMS = 5 Then
                                    gfrmClientMaster.ShowMFNSDLBenId(gfrmClientMaster.mcdpfirmcode)
                                End If
                            End If
                        End If
                        ' dslthrd is cleared after use, whether or not rows came back.
                        gfrmClientMaster.dslthrd = Nothing
                    End If

                End If

                ' An empty grid gets a new row filled with defaults, written through the new-item
                ' row handle. Otherwise row 0 is the row that is written.
                If grVwMFDpDetails.DataRowCount = 0 Then
                    gfrmClientMaster.InitializeMF("1063270524hsr4c")
                    grVwMFDpDetails.AddNewRow()
                    grVwMFDpDetails.Columns("BENACCNO").OptionsColumn.AllowEdit = True
                    ' The new row gets fixed defaults: status AC, several "Active" texts, numeric
                    ' zeros for BENADH and BENCKYC, the string "0" for MFAMC, and 1 for
                    ' BENPANADMIN and DPPOTYP.
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "DPCODE", ctxtMFDPCode.Text.ToString)
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "DPIDNT", ctxtMFDPID.Text.ToString)
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "BENACCNO", ctxtMFBenaccount.Text.ToString)
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "BENDEFICSTAT", "AC")
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "BENDEFICDESC", "Active")
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "ENTMODE", "Active")
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "DPPOA", "Active")
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "BENPANVERIFIED", "N")
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "BENPANNO", "Active")
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "BENADH", 0)
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "BENCKYC", 0)
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "MFAMC", "0")
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "DPCOMPCODE", gfrmClientMaster.mcdpfirmcode)
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "BENPANADMIN", 1)
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "DPPOTYP", 1)
                    grVwMFDpDetails.SetRowCellValue(GridControl.NewItemRowHandle, "MFOPTION", "Active")

                Else
                    grVwMFDpDetails.Columns("BENACCNO").OptionsColumn.AllowEdit = True
                    ' Row 0 is treated as unfilled, and given the same defaults, only when its
                    ' DPCODE is blank after trimming.
                    If grVwMFDpDetails.GetRowCellValue(0, "DPCODE").ToString.Trim = "" Then
                        grVwMFDpDetails.SetRowCellValue(0, "BENDEFICSTAT", "AC")
                        grVwMFDpDetails.SetRowCellValue(0, "BENDEFICDESC", "Active")
                        grVwMFDpDetails.SetRowCellValue(0, "ENTMODE", "Active")
                        grVwMFDpDetails.SetRowCellValue(0, "DPPOA", "Active")
                        grVwMFDpDetails.SetRowCellValue(0, "BENPANVERIFIED", "N")
                        grVwMFDpDetails.SetRowCellValue(0, "BENPANNO", "Active")
                        grVwMFDpDetails.SetRowCellValue(0, "BENADH", 0)
                        grVwMFDpDetails.SetRowCellValue(0, "BENCKYC", 0)
                        grVwMFDpDetails.SetRowCellValue(0, "MFAMC", "0")
                        grVwMFDpDetails.SetRowCellValue(0, "DPCOMPCODE", gfrmClientMaster.mcdpfirmcode)
                        grVwMFDpDetails.SetRowCellValue(0, "BENPANADMIN", 1)
                        grVwMFDpDetails.SetRowCellValue(0, "DPPOTYP", 1)
                        grVwMFDpDetails.SetRowCellValue(0, "MFOPTION", "Active")
                    End If

                    ' The three entered values are always written to row 0, so on a non-empty grid
                    ' no other row is updated by this handler.
                    grVwMFDpDetails.SetRowCellValue(0, "DPCODE", ctxtMFDPCode.Text.ToString)
                    grVwMFDpDetails.SetRowCellValue(0, "DPIDNT", ctxtMFDPID.Text.ToString)
                    grVwMFDpDetails.SetRowCellValue(0, "BENACCNO", ctxtMFBenaccount.Text.ToString)

                End If
                Dim lnupdstat As Boolean

                ' UpdateCurrentRow commits the pending cell edits of the focused row to the grid's
                ' data source.
                lnupdstat = grVwMFDpDetails.UpdateCurrentRow()
                ' Focus moves to the last data row. For example, with one row the handle is 0.
                grVwMFDpDetails.FocusedRowHandle = grVwMFDpDetails.DataRowCount - 1

                ' This second lookup repeats the first. Here, ID display depends only on
                ' lemfdpfirmedit having a non-empty value, not on a grid search, because the
                ' firm's row now exists.
                If glsADDMODE = "Active" AndAlso glsMFUPDMODE = "0" Then
                    If grVwMFDpDetails.RowCount = 0 Then gfrmClientMaster.InitializeMF("1063270524hsr4c")
                    DtMem = Nothing
                    grVwMFDpDetails.OptionsBehavior.Editable = True
                    gfrmClientMaster.lnupdrow = grVwMFDpDetails.RowCount - 1
                    sqllstr = ""
                    sqllstr = sqllstr + "SELECT a."
                    sqllstr = sqllstr + "hldtheehoof,decode(string2,'','0','2',a.string2) hldtype,hldbenaccno "
                    sqllstr = sqllstr + "from hldthrdets a "
                    sqllstr = sqllstr + "where a.HLDTACCNO ='" & Replace(gfrmClientMaster.mcdpfirmcode, "'", "''") & "' "

                    If lngtxndocid = 1 Then
                        gnshardkey = Rnd()
                        sqllstr = sqllstr + "and a.shardkey=" & gnshardkey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "sqllstr is " & sqllstr)
                        sqllstr = CCMService.Common.CommonCryptoEngine.EncryptSql(sqllstr, "<DB_CRYPT_KEY>")
                    End If

                    gfrmClientMaster.dslthrd = gobjDMLService.executeSelect(sqllstr, strdbkey, strdbiv, glsDBParams(0), dqlstr, lngtxndocid)
                    If gfrmClientMaster.dslthrd IsNot Nothing Then
                        If gfrmClientMaster.dslthrd.Rows.Count > 0 Then
                            If Me.lemfdpfirmedit.EditValue <> "" Then
                                If lngCMBRMS = 1 Or lngCMBRMS = 7 Then
                                    gfrmClientMaster.ShowMFCDSLBenId(gfrmClientMaster.mcdpfirmcode)
                                    gfrmClientMaster.ShowMFNSDLBenId(gfrmClientMaster.mcdpfirmcode)
                                ElseIf lngCMBRMS = 3 Then
                                    gfrmClientMaster.ShowMFCDSLBenId(gfrmClientMaster.mcdpfirmcode)
                                ElseIf lngCMBRMS = 5 Then
                                    gfrmClientMaster.ShowMFNSDLBenId(gfrmClientMaster.mcdpfirmcode)
                                End If
                            End If
                        End If
                        gfrmClientMaster.dslthrd = Nothing
                    End If
                End If
            End If


        Catch ex As Exception
            ' Any exception from the grid, the query or the form calls ends the handler here. Cell
            ' values already written stay in the grid.
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
