' Keeps the bank-detail grid's companion columns in step with user edits and runs bank lookups for
' the form. When a row's bisdefcol is being checked, the flag is cleared on every other row, and
' once the change is committed cSegCol is set to "Y". Checking bactivecol sets the row's status
' text. fnGetbankBrowse opens a multi-select browse dialog, moves DNFillDisplay to the chosen
' position and leaves the IFSC and bank values of the selection in SCIFSCCd and VCoucherNo.
' fnGetCheckBankCode decides from the number of lookup matches for a code whether that code can be
' reused. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Base


Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region ":Variable Declaration(Local):"

    ''' <summary>
    ''' While this is empty, the CellValueChanged handler does nothing.
    ''' </summary>
    Dim SCoArcd As String
    ''' <summary>
    ''' This and VCoucherNo are cleared at the start of every browse, so a browse that returns
    ''' nothing leaves both empty.
    ''' </summary>
    Dim SCIFSCCd As String
    Dim VCoucherNo As String

#End Region

#Region ":Object Instantiation:"
    Dim ObjMstLoopup As clsMasterLookup

#End Region

#Region "/// Method ///"

#Region ":Bank Details:"

    Private Sub grVwldbankdetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwldbankdetails.CellValueChanged

        ' This guard applies only to the committed-change handler, not to CellValueChanging.
        If SCoArcd = "" Then Exit Sub
        Try
            Dim intRowHandle As Integer = grVwldbankdetails.FocusedRowHandle
            ' Edits outside a data row are not processed here.
            If e.RowHandle < 0 Then Exit Sub

            If e.Column.FieldName = "bactivecol" Then
                ' Only checking reacts here, so unchecking bactivecol leaves cstatuscol as it was.
                If e.Value = 1 Then
                    grVwldbankdetails.SetRowCellValue(e.RowHandle, "cstatuscol", "Active")
                End If
            End If

            If e.Column.FieldName = "bisdefcol" Then
                ' The value is read back from the row, which gives the committed value just as
                ' e.Value would.
                If grVwldbankdetails.GetRowCellValue(e.RowHandle, "bisdefcol") = 1 Then
                    grVwldbankdetails.SetRowCellValue(e.RowHandle, "cSegCol", "Y")
                End If
            End If

        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try


    End Sub

    Private Function fnGetbankBrowse() As String
        Dim retSTR As String
        Try
            retSTR = ""
            SCIFSCCd = ""
            VCoucherNo = ""
            Dim _BrowForm As New FrmCommonBrowse
            Dim strQuer As String = ""
            strQuer = ObjMstLoopup.getCDSLbanklookup(STR_COM_CONSTR, 3, "", STR_DB_CONSTR)
            _BrowForm.pcBrowFormCap = "Search Bank Master"
            _BrowForm.Width = 100
            _BrowForm.pcBrowQuery = strQuer
            _BrowForm.mbmultivalue = True
            Dim rest As DialogResult
            _BrowForm.StartPosition = FormStartPosition.Manual
            _BrowForm.Location = New Point(100, 200)
            rest = _BrowForm.ShowDialog(Me)
            Dim bnkArr As String() = Split(_BrowForm.pcBrowRetString, "|")


            ' The position is applied whatever the dialog result, including when it is cancelled.
            DNFillDisplay.Position = CInt(_BrowForm.pnNetPosition)

            ' The caller gets "" unless a selection string came back.
            If _BrowForm.pcBrowRetString <> "" Then
                retSTR = _BrowForm.pcBrowRetString.ToString().Trim()

                SCIFSCCd = _BrowForm.pcBrowRetStringifsc.ToString().Trim()
                VCoucherNo = _BrowForm.pcBrowRetStringBank.ToString().Trim()
            End If
        Catch ex As Exception
            ExceptionLog(ex, Me)
        End Try

        Return retSTR
    End Function

    Private Function fnGetCheckBankCode(v1 As String) As String
        Try
            ' Returns "1001" when more than one row matches v1 and the user declines another, the
            ' first column of the match when exactly one, and "" when none or the user accepts
            ' another. An exception after this line leaves "1001".
            fnGetCheckBankCode = "1001"

            Dim strQuer As String = ""
            Dim drcnt1 As DataTable = Nothing
            strQuer = ObjMstLoopup.getCDSLbanklookup(STR_COM_CONSTR, 4, v1, STR_DB_CONSTR)
            ' The first column of a single match becomes the return value.
            drcnt1 = fnGetDataTable(strQuer, STR_DB_CONSTR)
            If drcnt1.Rows.Count > 0 Then
                If drcnt1.Rows.Count > 1 Then


                    Dim pcResult As DialogResult = XtraMessageBox.Show("IFS code is existing already....Do you want to create another..??", Me.Text, MessageBoxButtons.YesNo)
                    If pcResult = DialogResult.Yes Then
                        fnGetCheckBankCode = ""
                    Else
                        fnGetCheckBankCode = "1001"
                    End If
                Else
                    fnGetCheckBankCode = drcnt1.Rows(0)(0).ToString().Trim()

                End If
            Else
                fnGetCheckBankCode = ""

            End If

            drcnt1.Clear()
        Catch ex As Exception
            ExceptionLog(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' This handler runs before the edited value is committed. For example, with three rows,
    ''' checking row 1 sets rows 0 and 2 to 0, so at most one row stays default.
    ''' </summary>
    Private Sub grVwldbankdetails_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwldbankdetails.CellValueChanging
        Dim irhandle As Integer = e.RowHandle
        If e.Column.FieldName = "bisdefcol" Then
            If e.Value = 1 Then
                For j As Integer = 0 To grVwldbankdetails.RowCount - 1
                    If j <> irhandle Then
                        ' Each of these writes raises CellValueChanged with 0, which neither of
                        ' that handler's branches acts on.
                        grVwldbankdetails.SetRowCellValue(j, "bisdefcol", 0)
                    End If
                Next
            End If
        End If
    End Sub


#End Region


#End Region


End Class
