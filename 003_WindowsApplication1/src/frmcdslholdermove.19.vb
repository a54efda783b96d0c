' Fills the forty label-identifier captions on the loUsrCDSLDetails control for one firm. Each
' caption first gets its default text from liblistlabelidentifier, then is overwritten with a
' firm-specific name read from the FIRMMGM table through goPCAOracle and the gcCdslSet* connection
' settings. The demo build sends an encrypted form of the query, while other builds ask for the
' rows in numeric order of VALUE_ONE. The form-level dtuser table is cleared at the end, and any
' exception is passed to ErrorEntry. Option Compare Text makes every String comparison in this
' file case-insensitive, including the OPTION_COLUMN checks inside the row loop.
Option Compare Text

Imports CCMService.Common

Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"
    ''' <summary>
    ''' Form-level table shared by the partial class. ShowCDSLLabelidentifier only sets it to
    ''' Nothing when it finishes and never fills or reads it.
    ''' </summary>
    Private dtuser As DataTable
#End Region
    ''' <summary>
    ''' Relabels the identifier captions for the firm in lcfirmnumber. Defaults are applied before
    ''' the lookup, so a slot the query does not supply keeps its default text. Nothing is returned;
    ''' the only result is the changed captions.
    ''' </summary>
    Sub ShowCDSLLabelidentifier(ByVal lcfirmnumber As String)
        ' Any failure in the steps below goes to ErrorEntry. Captions already set before the
        ' failure stay as they are, because nothing is rolled back.
        Try
            Dim lcquery As String = ""
            Dim lcerr As String = ""
            Dim dstable As DataTable = Nothing
            ' Captions 1 to 40 map one-to-one onto liblistlabelidentifier indexes 1 to 40. This
            ' resets every slot first, so a firm with fewer stored labels does not keep names
            ' shown for an earlier firm.
            loUsrCDSLDetails.lblLabelIdentifire1.Text = liblistlabelidentifier(1)
            loUsrCDSLDetails.lblLabelIdentifire2.Text = liblistlabelidentifier(2)
            loUsrCDSLDetails.lblLabelIdentifire3.Text = liblistlabelidentifier(3)
            loUsrCDSLDetails.lblLabelIdentifire4.Text = liblistlabelidentifier(4)
            loUsrCDSLDetails.lblLabelIdentifire5.Text = liblistlabelidentifier(5)
            loUsrCDSLDetails.lblLabelIdentifire6.Text = liblistlabelidentifier(6)
            loUsrCDSLDetails.lblLabelIdentifire7.Text = liblistlabelidentifier(7)
            loUsrCDSLDetails.lblLabelIdentifire8.Text = liblistlabelidentifier(8)
            loUsrCDSLDetails.lblLabelIdentifire9.Text = liblistlabelidentifier(9)
            loUsrCDSLDetails.lblLabelIdentifire10.Text = liblistlabelidentifier(10)
            loUsrCDSLDetails.lblLabelIdentifire11.Text = liblistlabelidentifier(11)
            loUsrCDSLDetails.lblLabelIdentifire12.Text = liblistlabelidentifier(12)
            loUsrCDSLDetails.lblLabelIdentifire13.Text = liblistlabelidentifier(13)
            loUsrCDSLDetails.lblLabelIdentifire14.Text = liblistlabelidentifier(14)
            loUsrCDSLDetails.lblLabelIdentifire15.Text = liblistlabelidentifier(15)
            loUsrCDSLDetails.lblLabelIdentifire16.Text = liblistlabelidentifier(16)
            loUsrCDSLDetails.lblLabelIdentifire17.Text = liblistlabelidentifier(17)
            loUsrCDSLDetails.lblLabelIdentifire18.Text = liblistlabelidentifier(18)
            loUsrCDSLDetails.lblLabelIdentifire19.Text = liblistlabelidentifier(19)
            loUsrCDSLDetails.lblLabelIdentifire20.Text = liblistlabelidentifier(20)
            loUsrCDSLDetails.lblLabelIdentifire21.Text = liblistlabelidentifier(21)
            loUsrCDSLDetails.lblLabelIdentifire22.Text = liblistlabelidentifier(22)
            loUsrCDSLDetails.lblLabelIdentifire23.Text = liblistlabelidentifier(23)
            loUsrCDSLDetails.lblLabelIdentifire24.Text = liblistlabelidentifier(24)
            loUsrCDSLDetails.lblLabelIdentifire25.Text = liblistlabelidentifier(25)
            loUsrCDSLDetails.lblLabelIdentifire26.Text = liblistlabelidentifier(26)
            loUsrCDSLDetails.lblLabelIdentifire27.Text = liblistlabelidentifier(27)
            loUsrCDSLDetails.lblLabelIdentifire28.Text = liblistlabelidentifier(28)
            loUsrCDSLDetails.lblLabelIdentifire29.Text = liblistlabelidentifier(29)
            loUsrCDSLDetails.lblLabelIdentifire30.Text = liblistlabelidentifier(30)
            loUsrCDSLDetails.lblLabelIdentifire31.Text = liblistlabelidentifier(31)
            loUsrCDSLDetails.lblLabelIdentifire32.Text = liblistlabelidentifier(32)
            loUsrCDSLDetails.lblLabelIdentifire33.Text = liblistlabelidentifier(33)
            loUsrCDSLDetails.lblLabelIdentifire34.Text = liblistlabelidentifier(34)
            loUsrCDSLDetails.lblLabelIdentifire35.Text = liblistlabelidentifier(35)
            loUsrCDSLDetails.lblLabelIdentifire36.Text = liblistlabelidentifier(36)
            loUsrCDSLDetails.lblLabelIdentifire37.Text = liblistlabelidentifier(37)
            loUsrCDSLDetails.lblLabelIdentifire38.Text = liblistlabelidentifier(38)
            loUsrCDSLDetails.lblLabelIdentifire39.Text = liblistlabelidentifier(39)
            loUsrCDSLDetails.lblLabelIdentifire40.Text = liblistlabelidentifier(40)
            ' Rows tagged HLDLBLS hold one label each. VALUE_ONE is the slot number, VALUE_THREE
            ' is the caption text, and VALUE_TWO is the firm number.
            lcquery = String.Empty
            lcquery += "SELECT OPTION_COLUMN, VALUE_THREE,VALUE_ONE FROM  FIRMMGM WHERE OPTION_COLUMN= 'HLDLBLS' "
            ' Each single quote in the firm number is doubled so it stays inside the SQL string
            ' literal. TO_NUMBER makes Oracle compare VALUE_TWO to the firm number as numbers
            ' rather than as text.
            lcquery += " AND VALUE_TWO=TO_NUMBER('" & Replace(lcfirmnumber, "'", "''") & "')"
            ' In the demo build the query gets an extra filter on a freshly generated code. It is
            ' logged in plain text and then encrypted with CommonCryptoEngine before it is sent.
            ' In that branch no ORDER BY is added, so row order is left to the database.
            If gnDemoVersion = 1 Then 'Added on 2024/03/28 for encrypt DPID and Client ID
                gcEncryptCode = Rnd()
                lcquery += "' AND ADDL_FLD2 = " & gcEncryptCode
                Logger.WriteLog(LogCategory.Info, " - lcfirmnumber - " & lcquery)
                lcquery = CommonCryptoEngine.EncryptSql(lcquery, "SALES")
            Else
                ' Numeric ordering is what the loop depends on. Sorting as text would give 1, 10,
                ' 11, 2, and so row 2 would hold slot 10 and fail the slot check.
                lcquery += " ORDER BY TO_NUMBER(VALUE_ONE)"
            End If
            ' Runs the text on the CDSL settings server and database, passing the demo flag so
            ' ExecuteSQL can handle an encrypted query. If it returns Nothing, the next line
            ' throws and the Catch block handles it.
            dstable = goPCAOracle.ExecuteSQL(lcquery, gcCdslSetSrv, gcCdslSetDb, gcCdslSetOrc(0), lcerr, gnDemoVersion)

            ' An empty result leaves every caption at its default from the block above, and the
            ' table is not disposed on this path.
            If dstable.Rows.Count > 0 Then

                ' Row index lnrecord is expected to hold slot lnrecord + 1. That only holds when
                ' the stored slot numbers run 1, 2, 3 and so on without a gap.
                For lnrecord As Integer = 0 To dstable.Rows.Count - 1
                    Dim liblistnumber As Integer = lnrecord + 1
                    ' The String value is converted to a number to compare with the Integer, so
                    ' "01" still matches slot 1. A non-numeric VALUE_ONE throws
                    ' InvalidCastException into the Catch block. With stored slots 1, 2, 4, the
                    ' third row holds "4" but is tested against 3, so slots 3 and 4 both keep
                    ' their defaults. Every later row is then shifted by one as well.
                    If dstable.Rows(lnrecord)("VALUE_ONE").ToString = liblistnumber Then
                        Dim lclabelname As String = dstable.Rows(lnrecord)("VALUE_THREE").ToString()
                        Dim lcoptioncolumn As String = "liblistlabelidentifier(" + CStr(liblistnumber) + ")"
                        ' Only slots 1 to 40 have a Case. A 41st matching row changes no caption.
                        Select Case liblistnumber
                            Case 1
                                ' PadRight(20) pads to at least 20 characters and never truncates.
                                ' A 7-character name gains 13 trailing spaces, while a
                                ' 25-character name is shown in full.
                                loUsrCDSLDetails.lblLabelIdentifire1.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 2
                                loUsrCDSLDetails.lblLabelIdentifire2.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 3
                                loUsrCDSLDetails.lblLabelIdentifire3.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 4
                                loUsrCDSLDetails.lblLabelIdentifire4.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 5
                                loUsrCDSLDetails.lblLabelIdentifire5.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 6
                                loUsrCDSLDetails.lblLabelIdentifire6.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 7
                                loUsrCDSLDetails.lblLabelIdentifire7.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 8
                                loUsrCDSLDetails.lblLabelIdentifire8.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 9
                                loUsrCDSLDetails.lblLabelIdentifire9.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 10
                                loUsrCDSLDetails.lblLabelIdentifire10.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 11
                                loUsrCDSLDetails.lblLabelIdentifire11.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 12
                                loUsrCDSLDetails.lblLabelIdentifire12.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 13
                                loUsrCDSLDetails.lblLabelIdentifire13.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 14
                                loUsrCDSLDetails.lblLabelIdentifire14.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 15
                                loUsrCDSLDetails.lblLabelIdentifire15.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 16
                                loUsrCDSLDetails.lblLabelIdentifire16.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 17
                                loUsrCDSLDetails.lblLabelIdentifire17.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 18
                                loUsrCDSLDetails.lblLabelIdentifire18.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 19
                                loUsrCDSLDetails.lblLabelIdentifire19.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 20
                                loUsrCDSLDetails.lblLabelIdentifire20.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 21
                                loUsrCDSLDetails.lblLabelIdentifire21.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 22
                                loUsrCDSLDetails.lblLabelIdentifire22.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 23
                                loUsrCDSLDetails.lblLabelIdentifire23.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 24
                                loUsrCDSLDetails.lblLabelIdentifire24.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 25
                                loUsrCDSLDetails.lblLabelIdentifire25.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 26
                                loUsrCDSLDetails.lblLabelIdentifire26.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 27
                                loUsrCDSLDetails.lblLabelIdentifire27.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 28
                                loUsrCDSLDetails.lblLabelIdentifire28.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 29
                                loUsrCDSLDetails.lblLabelIdentifire29.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 30
                                loUsrCDSLDetails.lblLabelIdentifire30.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 31
                                loUsrCDSLDetails.lblLabelIdentifire31.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 32
                                loUsrCDSLDetails.lblLabelIdentifire32.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 33
                                loUsrCDSLDetails.lblLabelIdentifire33.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 34
                                loUsrCDSLDetails.lblLabelIdentifire34.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 35
                                loUsrCDSLDetails.lblLabelIdentifire35.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 36
                                loUsrCDSLDetails.lblLabelIdentifire36.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 37
                                loUsrCDSLDetails.lblLabelIdentifire37.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 38
                                loUsrCDSLDetails.lblLabelIdentifire38.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 39
                                loUsrCDSLDetails.lblLabelIdentifire39.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                            Case 40
                                loUsrCDSLDetails.lblLabelIdentifire40.Text = "Label      " & (dstable.Rows(lnrecord)("VALUE_THREE").ToString()).PadRight(20)
                        End Select

                        Dim lcditable As String = dstable.Rows(lnrecord)("OPTION_COLUMN").ToString().Trim()
                        If lcditable = ditable Then
                            lcoptioncolumn = 0
                        Else
                            If lcditable = suspdetable Then
                                lcoptioncolumn = 1
                            Else
                                If lcditable = deaadetable Then
                                    lcoptioncolumn = 2
                                End If
                            End If
                        End If
                    End If

                Next
                ' Releases the result table once every row has been examined. It is reached only
                ' when rows were returned.
                dstable.Dispose()
            End If
            ' Clears the form-level table whether or not any rows were found. It is skipped only
            ' when an exception jumps to the Catch block first.
            dtuser = Nothing
        Catch ex As Exception
            ' The exception and a Nothing context are handed to ErrorEntry. The method then ends
            ' normally, so callers never see the exception.
            ErrorEntry(ex, Nothing)
        End Try
    End Sub

End Class
