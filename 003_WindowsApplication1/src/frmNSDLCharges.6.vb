' Holds a form's logic for writing the charges grid to a semicolon-separated CSV file and for
' reloading its view. The export reads each cell from the grid view, turns null or zero amounts
' into empty fields, and closes the file with an "END*" trailer. Reloading clears and locks the
' controls, refills charges while keeping the navigator position, and then loads the account and
' document details. Option Compare Text makes string comparisons case-insensitive, so the "Save"
' caption test also matches "SAVE".
Option Compare Text

Imports CCMService.Entity

Partial Public Class FrmNSDLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim dlFnc As LDcommonFunctions

    Dim dtList As DataTable
    Dim dtParam As DataTable
    Dim sMainMerchantType As String
    Dim mConId As Integer
    Dim mAcctId As String
    ''' <summary>
    ''' Full path of the latest export, built from AppPath, the CCCSV folder and the timestamped
    ''' file name.
    ''' </summary>
    Dim FilePath As String
    ''' <summary>
    ''' Reused as the text buffer for one CSV line during export.
    ''' </summary>
    Dim mFlags As String
    Dim mFileName As String
    Dim mstatus As String
    ''' <summary>
    ''' Navigator position saved before FillCharges and restored after it.
    ''' </summary>
    Dim mPosition As Integer

#Region "Function ExportCSV"
    Private Sub ExportCSV()
        Try
            ' A timestamp prefix gives each run its own name, for example
            ' 20240131093005WEST_chgs_daily.csv.
            mFileName = "" & Format(Now, "yyyyMMddHHmmss") & "WEST_chgs_daily.csv"
            FilePath = AppPath & "\CCCSV\" & mFileName
            ' Any existing file of that name is deleted first, so Append mode starts from an empty
            ' file.
            If Dir(FilePath) <> "" Then
                Kill(FilePath)
            End If
            FileOpen(1, FilePath, OpenMode.Append)
            ' Iterates dtList's row count but reads values by row index from grvwCharges.
            For i As Integer = 0 To dtList.Rows.Count - 1
                mFlags = ""
                mFlags = mFlags & grvwCharges.GetRowCellValue(i, "TRANS_DT").ToString.Trim & ";"
                mFlags = mFlags & grvwCharges.GetRowCellValue(i, "CHGS_DESC").ToString.Trim
                ' A null amount and one whose Val is zero both write only the separator. An amount
                ' of 125.50 writes ";125.50", while 0 or non-numeric text writes ";".
                If IsDBNull(grvwCharges.GetRowCellValue(i, "IMPORT_CR_AMT")) Then
                    mFlags = mFlags & ";"
                Else
                    If Val(grvwCharges.GetRowCellValue(i, "IMPORT_CR_AMT")) = 0 Then
                        mFlags = mFlags & ";"
                    Else
                        mFlags = mFlags & ";" & grvwCharges.GetRowCellValue(i, "IMPORT_CR_AMT").ToString.Trim
                    End If
                End If
                If IsDBNull(grvwCharges.GetRowCellValue(i, "IMPORT_DR_AMT")) Then
                    mFlags = mFlags & ";"
                Else
                    If Val(grvwCharges.GetRowCellValue(i, "IMPORT_DR_AMT")) = 0 Then
                        mFlags = mFlags & ";"
                    Else
                        mFlags = mFlags & ";" & grvwCharges.GetRowCellValue(i, "IMPORT_DR_AMT").ToString.Trim
                    End If
                End If
                If IsDBNull(grvwCharges.GetRowCellValue(i, "IGST_AMT")) Then
                    mFlags = mFlags & ";"
                Else
                    If Val(grvwCharges.GetRowCellValue(i, "IGST_AMT")) = 0 Then
                        mFlags = mFlags & ";"
                    Else
                        mFlags = mFlags & ";" & grvwCharges.GetRowCellValue(i, "IGST_AMT").ToString.Trim
                    End If
                End If
                If IsDBNull(grvwCharges.GetRowCellValue(i, "CGST_AMT")) Then
                    mFlags = mFlags & ";"
                Else
                    If Val(grvwCharges.GetRowCellValue(i, "CGST_AMT")) = 0 Then
                        mFlags = mFlags & ";"
                    Else
                        mFlags = mFlags & ";" & grvwCharges.GetRowCellValue(i, "CGST_AMT").ToString.Trim
                    End If
                End If
                If IsDBNull(grvwCharges.GetRowCellValue(i, "SGST_AMT")) Then
                    mFlags = mFlags & ";"
                Else
                    If Val(grvwCharges.GetRowCellValue(i, "SGST_AMT")) = 0 Then
                        mFlags = mFlags & ";"
                    Else
                        mFlags = mFlags & ";" & grvwCharges.GetRowCellValue(i, "SGST_AMT").ToString.Trim
                    End If
                End If
                If IsDBNull(grvwCharges.GetRowCellValue(i, "SGST_AMT")) Then
                    mFlags = mFlags & ";"
                Else
                    If Val(grvwCharges.GetRowCellValue(i, "SGST_AMT")) = 0 Then
                        mFlags = mFlags & ";"
                    Else
                        mFlags = mFlags & ";" & grvwCharges.GetRowCellValue(i, "SGST_AMT").ToString.Trim
                    End If
                End If

                mFlags = mFlags & ";" & grvwCharges.GetRowCellValue(i, "CHGS_ACCT_CD").ToString.Trim & ";"
                mFlags = mFlags & grvwCharges.GetRowCellValue(i, "SCHM_CD").ToString.Trim & ";"
                If IsDBNull(grvwCharges.GetRowCellValue(i, "GST_SUPPLY_STATE_CODE")) Then
                    mFlags = mFlags & ";"
                Else
                    If Val(grvwCharges.GetRowCellValue(i, "GST_SUPPLY_STATE_CODE")) = 0 Then
                        mFlags = mFlags & ";"
                    Else
                        mFlags = mFlags & ";" & grvwCharges.GetRowCellValue(i, "GST_SUPPLY_STATE_CODE").ToString.Trim
                    End If
                End If
                ' When the date text is not blank, only its first 10 characters are kept. A blank
                ' date gives an empty field.
                mFlags = mFlags & IIf(grvwCharges.GetRowCellValue(i, "ACCT_OPEN_DT").ToString.Trim <> "", grvwCharges.GetRowCellValue(i, "ACCT_OPEN_DT").ToString.Substring(0, 10), "") + ";"
                mFlags = mFlags & IIf(grvwCharges.GetRowCellValue(i, "ACCT_CLSG_DT").ToString.Trim <> "", grvwCharges.GetRowCellValue(i, "ACCT_CLSG_DT").ToString.Substring(0, 10), "") + ";"
                ' Five more empty fields are added to the end of each data line.
                Print(1, mFlags + ";;;;;")
            Next
            ' The trailer line is written after all data rows.
            Print(1, "END*")
            FileClose(1)
        Catch ex As Exception
            ' The handler closes file number 1 so it is not left open after an error.
            FileClose(1)
            ExMsgBox(ex, Me)
        End Try
    End Sub
#End Region

#Region "Fill Grid"
    Private Sub FillDisplay()
        Try
            sMainMerchantType = ""
            ' Controls are cleared and editing is turned off before the data is loaded again.
            dlFnc.LD_ClearControls(Me)
            dlFnc.LD_EnableChange(Me, False)

            ' Only the Save item is hidden, since the form is in view mode. Every other menu item
            ' is shown.
            For Each objVal As Object In BrMainMenu.Items
                If objVal.Caption = "Save" Then
                    objVal.Visible = False
                Else
                    objVal.Visible = True
                End If
            Next

            ' FillCharges may move the navigator, so its position is saved here and put back
            ' afterwards.
            mPosition = Me.dnFillDisplay.Position
            FillCharges()
            Me.dnFillDisplay.Position = mPosition
            mstatus = F_VIEW
            ' An Integer's text is never empty, so this branch depends only on mAcctId. When it is
            ' empty, the account id and connection id come from columns 0 and 1 of the dtParam row
            ' at the navigator position.
            If mAcctId = "" Or mConId.ToString = "" Then
                FillAccountDetails(dtParam.Rows(Me.dnFillDisplay.Position).Item(0).ToString(), CInt(dtParam.Rows(Me.dnFillDisplay.Position).Item(1)))
            Else
                FillAccountDetails(mAcctId, mConId)
            End If
            fillGridDocumentDetails()
        Catch ex As Exception
            ExMsgBox(ex, Me)
        End Try
    End Sub
#End Region

End Class
