' Option Compare Text makes every = and > on strings in this file case-insensitive, which affects
' the category checks and the grid matches below. The code validates client account data before
' saving and fills two bank lookups on the stock-holding control. The two account checks follow
' the same path: build query text from the PAN editor's AccessibleDescription plus a second
' identifier, encrypt it with a random suffix when gloCon is 1, run it through clsFillData, and
' warn with the first row's Ac_No. CheckDuplicate_InGrid scans a grid view row by row.
' LoadBankDetail_grid sends the LD bank grid rows to GetbankDetail. All of them work on
' gloFrmClientMaster's user controls and the shared gloCon and gloRndValue.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports CCMService.Authentication
Imports DevExpress.LookAndFeel
Imports System.ServiceModel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.CommonFunctions
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports clientlevel

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' CheckDuplicate_InGrid returns False at once when the screen mode on gloFrmClientMaster is
    ''' empty.
    ''' </summary>
    Friend mcScreenMode As String

    'L-D Bank Detail

    ' CDSL Details

    Friend Sub CheckLD_AccountDetail()
        ' Warns when an LD account already exists for this PAN or CDSL BO id. It returns nothing,
        ' so it never blocks a save.
        Try
            ' Only account types 2, 3, 6 and 7 run the lookup; any other type does nothing.
            If leAcType.EditValue = 2 Or leAcType.EditValue = 3 Or leAcType.EditValue = 6 Or leAcType.EditValue = 7 Then

                Dim dt As New DataTable
                Dim ssqls As String = ""

                ssqls = ""
                ssqls += ""
                ssqls += ""
                ' Single quotes are doubled, so a value such as O'Neil stays one literal in the
                ' query.
                ssqls = ssqls & "" & gloFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim.Replace("'", "''") & ""
                ' The BO id is joined after " Union " only when it is not blank, so the query has
                ' either one part or two.
                If gloFrmClientMaster.loUsrCDSLDetails.ctxtcdslboid.Text.Trim <> "" Then
                    ssqls = ssqls & " Union " & gloFrmClientMaster.loUsrCDSLDetails.ctxtcdslboid.Text.Trim.Replace("'", "''") & ""
                End If

                ' When gloCon is 1, a Rnd value is appended on a new line and kept in gloRndValue,
                ' and then the whole text is encrypted. CDbl throws on a non-numeric gloCon, and
                ' the Catch handles that.
                If CDbl(gloCon) = 1 Then

                    gloRndValue = CStr(Rnd())
                    ssqls = ssqls & vbCrLf & gloRndValue

                    Logger.WriteLog(LogCategory.Info, vbCrLf & "Encrypting SQL on " & ssqls)
                    ssqls = CommonCryptoEngine.EncryptSql(ssqls, "<SQL_ENCRYPTION_KEY>")

                End If

                dt = clsFillData(ssqls, gloCon)

                ' Only the first returned row is read, and it warns only when its Ac_No is not
                ' blank.
                If dt.Rows.Count > 0 Then
                    If dt.Rows(0)("Ac_No").ToString.Trim <> "" Then
                        Dim dr As DialogResult = XtraMessageBox.Show("BSE Cash Account Alert Message :" & Convert.ToString(dt.Rows(0)("Ac_No")).Trim, "WARNING")
                    End If
                    dt.Dispose()
                End If

            End If

        Catch ex As Exception
            ' Any failure, including cast errors, goes to ClientCreationExceptionHandler, and the
            ' sub then ends quietly.
            ClientCreationExceptionHandler(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Returns False to block the save. Types 1, 3, 5 and 7 with category 002, 005 or blank return
    ''' True without querying, and that text match ignores case.
    ''' </summary>
    Friend Function CheckCDSLDetail() As Boolean

        Try
            If leAcType.EditValue = 1 Or leAcType.EditValue = 3 Or leAcType.EditValue = 5 Or leAcType.EditValue = 7 Then
                If gloFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.Trim = "002 - DP BO AC WITH LD" OrElse gloFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.Trim = "005 - DP BO AC WOUT LD" OrElse gloFrmClientMaster.loUsrLDDetails.lelduccclientcategory.Text.Trim = "" Then
                    Return True
                End If
            End If

            Dim ErrNumber As Integer

            Dim dt As New DataTable
            Dim ssqls As String = ""

            ssqls = ""
            ssqls += ""
            ssqls = ssqls & "" & gloFrmClientMaster.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim.Replace("'", "''") & ""

            ' The second part is the client code, not the BO id.
            ssqls = ssqls & " Union " & ctxtClientCode.Text.Trim.Replace("'", "''") & ""

            If CDbl(gloCon) = 1 Then

                gloRndValue = CStr(Rnd())
                ssqls = ssqls & vbCrLf & gloRndValue

                Logger.WriteLog(LogCategory.Info, vbCrLf & "Encrypting SQL on " & ssqls)
                ssqls = CommonCryptoEngine.EncryptSql(ssqls, "<SQL_ENCRYPTION_KEY>")

            End If

            dt = clsFillData(ssqls, gloCon)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Both Ac_No and ErrNumber must be non-blank. CInt throws if ErrNumber is not
                    ' an integer, and the Catch handles it.
                    If dt.Rows(0).Item("Ac_No").ToString.Trim <> "" And dt.Rows(0).Item("ErrNumber").ToString.Trim <> "" Then

                        ErrNumber = CInt(dt.Rows(0).Item("ErrNumber").ToString.Trim)

                        dt.Dispose()

                        XtraMessageBox.Show("" & Convert.ToString(dt.Rows(0).Item("Ac_No")).Trim, "WARNING")

                        ' Type 2 or 4 with ErrNumber 1 gives False, and type 1 with ErrNumber 2 or
                        ' 4 gives False. Type 3 with any ErrNumber shows the warning but still
                        ' returns True.
                        If (leAcType.EditValue = 2 Or leAcType.EditValue = 4) And ErrNumber = 1 Then
                            Return False
                        End If

                        If leAcType.EditValue = 1 And (ErrNumber = 2 Or ErrNumber = 4) Then
                            Return False
                        End If

                    End If
                End If
                dt.Dispose()

            End If

            Return True

        Catch ex As Exception
            ' After the handler the function returns Boolean's default, False, so an exception
            ' blocks the save.
            ClientCreationExceptionHandler(ex, Nothing)

        End Try

    End Function


    ''' <summary>
    ''' Compares pan with BANK_ID, acno with BANK_SEGMENT, BankID with Ac_Type, Ac_Type with the
    ''' column named by SegmentID, and DpType with DpType. Assigning 1 to the result makes it True.
    ''' </summary>
    Friend Function CheckDuplicate_InGrid(ByRef pan As String, ByRef acno As String, ByRef gridcontrol As GridView, ByVal row As Integer, ByRef ActiveFrom As Date, ByVal BankID As Integer, ByVal Ac_Type As String, ByVal SegmentID As String, ByVal DpType As String) As Boolean
        Dim j As Integer = 0
        CheckDuplicate_InGrid = False
        If gloFrmClientMaster.mcScreenMode = "" Then Exit Function


        ' An ActiveFrom of 01/Jan/1900 is treated as no date. Every row is scanned, including the
        ' row at index row, and a full match whose ActiveTo text is "01/Jan/1900" counts as a
        ' duplicate.
        If Format(ActiveFrom, "dd/MMM/yyyy") = "01/Jan/1900" Then

            For j = 0 To gridcontrol.RowCount - 1
                If gridcontrol.GetRowCellValue(j, "BANK_ID") = pan Then
                    If gridcontrol.GetRowCellValue(j, "BANK_SEGMENT") = acno Then
                        If gridcontrol.GetRowCellValue(j, "Ac_Type") = BankID Then
                            If gridcontrol.GetRowCellValue(j, SegmentID) = Ac_Type Then
                                If gridcontrol.GetRowCellValue(j, "DpType") = DpType Then
                                    If gridcontrol.GetRowCellValue(j, "ActiveTo") = "01/Jan/1900" Then
                                        CheckDuplicate_InGrid = 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            Next
        Else

            ' With a real ActiveFrom, only rows before row are checked. A match is flagged when
            ' that earlier row's ActiveTo is on or after ActiveFrom, meaning the periods overlap.
            For j = 0 To gridcontrol.RowCount - 1
                If j < row Then
                    If gridcontrol.GetRowCellValue(j, "BANK_ID") = pan Then
                        If gridcontrol.GetRowCellValue(j, "BANK_SEGMENT") = acno Then
                            If gridcontrol.GetRowCellValue(j, "Ac_Type") = BankID Then
                                If gridcontrol.GetRowCellValue(j, SegmentID) = Ac_Type Then
                                    If gridcontrol.GetRowCellValue(j, "DpType") = DpType Then
                                        If Format(gridcontrol.GetRowCellValue(j, "ActiveTo"), "dd/MMM/yyyy") = ActiveFrom Or Format(gridcontrol.GetRowCellValue(j, "ActiveTo"), "dd/MMM/yyyy") > ActiveFrom Then
                                            ' The answer to the message is ignored and the loop
                                            ' keeps going, so the message can appear once for each
                                            ' overlapping earlier row.
                                            Dim dr As DialogResult = XtraMessageBox.Show("Date entered is less than active to of a previous row. Do u wish to change ? ", "WARNING")

                                            CheckDuplicate_InGrid = 1

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

    End Function



    ''' <summary>
    ''' Each grid row adds its quoted LD_Bank_Id, branch display text and Account_No. Commas go only
    ''' between rows, so two rows give row1,row2 with no leading comma.
    ''' </summary>
    Private Function LoadBankDetail_grid() As Object
        Dim m_export As String = ""
        Dim grdtxt As String = ""
        Dim Ulid As String = ""


        Dim dt As DataTable = Nothing

        ' With an empty grid nothing is sent, and both editors keep their earlier data source.
        If loUsrLDDetails.grVwldbankdetails.RowCount > 0 Then


            Dim i As Integer

            For i = 0 To loUsrLDDetails.grVwldbankdetails.RowCount - 1
                If grdtxt <> "" Then
                    grdtxt = grdtxt & ","
                End If
                grdtxt = grdtxt & "'" + Convert.ToString(loUsrLDDetails.grVwldbankdetails.GetRowCellValue(i, "LD_Bank_Id")).Replace("'", "''") + "'"
                grdtxt = grdtxt + Convert.ToString(loUsrLDDetails.grVwldbankdetails.GetRowCellDisplayText(i, "ldBankBranchMast_Name")).Replace("'", "''") + ""
                grdtxt = grdtxt & Convert.ToString(loUsrLDDetails.grVwldbankdetails.GetRowCellValue(i, "Account_No")).Replace("'", "''") + ""
            Next
            ' One more comma-led segment is appended after the last row.
            m_export = "," + "" + ""
            m_export = grdtxt + m_export

            With loUsrStockHolding.lestockBankname
                If CDbl(gloCon) = 1 Then

                    gloRndValue = CStr(Rnd())
                    m_export = m_export & vbCrLf & gloRndValue

                    Logger.WriteLog(LogCategory.Info, vbCrLf & "Encrypting SQL on " & m_export)
                    m_export = CommonCryptoEngine.EncryptSql(m_export, "<SQL_ENCRYPTION_KEY>")

                End If

                ' GetbankDetail is called separately for each editor, so each binds its own
                ' result's DefaultView. DisplayMember and ValueMember are the same column, so the
                ' selected value is the shown text.
                .Properties.DataSource = GetbankDetail(m_export, gloLoginId, gloSessionId, gloDbParams(0), Ulid, gloCon).DefaultView
                .Properties.DisplayMember = "ldBankBranchMast_Name"
                .Properties.ValueMember = "ldBankBranchMast_Name"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                ' Space closes the popup, and AutoComplete with a hidden text editor lets typed
                ' keys jump through the list.
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            End With

            With loUsrStockHolding.ctxtBankAccNumber
                .Properties.DataSource = GetbankDetail(m_export, gloLoginId, gloSessionId, gloDbParams(0), Ulid, gloCon).DefaultView
                .Properties.DisplayMember = "Account_No"
                .Properties.ValueMember = "Account_No"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            End With

        End If

    End Function

End Class
