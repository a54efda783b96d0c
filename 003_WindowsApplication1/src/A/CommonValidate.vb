' Validates the current row of a DevExpress grid on its parent form and reports each failure
' through ShowGridError on the offending column. Small checks (non-zero, not blank, not equal to a
' maximum, within a brokerage limit, start before end) are chained by the composite
' ValidateEndRate, ValidateCharges and ValidateAmts, which stop at the first failure. Every check
' rebuilds the shared vp field to hold the row, row handle, read value and result, so any later
' reader sees only the most recent check. Text comparison mode makes string "=" tests here, such
' as the database type test, ignore case.
Option Compare Text

Imports WindowsApplication1
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Namespace Global.A
Partial Friend Class CommonValidate
    Inherits ValidateBase

    ''' <summary>
    ''' Scratch state overwritten by each check; ValidateVSquareGroup reads vp.RowHandle after its
    ''' last check, so the order of calls decides which row handle it reports.
    ''' </summary>
    Public vp As WindowsApplication1.ValidateParameters

    ''' <summary>
    ''' Keeps the form and grid view in the base-class fields that all checks read and clears vp
    ''' until the first check builds it.
    ''' </summary>
    Public Sub New(ByVal _Form As XtraForm, ByVal cView As GridView)
        vp = Nothing
        _ParentForm = _Form
        _CurrentGridView = cView
    End Sub

    ''' <summary>
    ''' Passes when the column has no value to check; otherwise fails on a null or blank cell and
    ''' optionally flags the cell.
    ''' </summary>
    Private Function NotNullOrBlank(ByVal _ColumnName As String, _
                                    ByVal _Message As String, _
                                    ByVal cView As GridView, _
                                    Optional ByVal _Runtime As Boolean = False, _
                                    Optional ByVal _ShowMsg As Boolean = True) As Boolean

        If Not ColumnHasValue(_ColumnName, _CurrentGridView) Then Return True

        vp = New WindowsApplication1.ValidateParameters(0)

        If _IsNullOrBlank(_ColumnName, vp.GrvRow, vp.RowHandle, _CurrentGridView) Then
            If _ShowMsg Then
                ShowGridError(_Message, CInt(vp.RowHandle), _CurrentGridView.Columns(_ColumnName), _Runtime)
            End If

            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Passes as soon as any of the primary, VSquare or secondary non-zero checks passes, with
    ''' their own messages suppressed; only when all three fail is one error shown, using the
    ''' message and column left by the last failed check.
    ''' </summary>
    Private Function ValidateVSquareGroup(Optional ByVal _Runtime As Boolean = False, _
                                          Optional ByVal _ColumnName As String = "VSQUARE", _
                                          Optional ByVal _Caption As String = "VSquare") As Boolean
        Dim _Message As String = String.Empty
        Dim _ErrColumn As String = String.Empty
        Dim _Result As Boolean = True

        _Result = NotZeroPrimary(_Runtime, False)
        If _Result Then Return True

        If Not _Result Then
            _Message = ""
            _ErrColumn = ""
        End If

        _Result = NotZeroVSquare(_Runtime, _ColumnName, _Caption, False)
        If _Result Then Return True

        If Not _Result Then
            _Message = ""
            _ErrColumn = _ColumnName
        End If

        _Result = NotZeroSecondary(_Runtime, False)
        If _Result Then Return True

        If Not _Result Then
            _Message = ""
            _ErrColumn = ""
        End If

        If Not _Result Then ShowGridError(_Message, CInt(vp.RowHandle), _CurrentGridView.Columns(_ErrColumn), _Runtime)

        Return _Result
    End Function

    ''' <summary>
    ''' Runs the zero check first so a zero value reports its own message before the maximum test is
    ''' tried.
    ''' </summary>
    Public Function ValidateEndRate(Optional ByVal _Runtime As Boolean = False, _
                                    Optional ByVal _ColumnName As String = "ENDRS", _
                                    Optional ByVal _MaxValue As Double = 999999999.9999) As Boolean
        If Not NotZeroEndRate(_Runtime, _ColumnName, True) Then
            Return False
        ElseIf Not NotMaxValue(_Runtime, _MaxValue, _ColumnName) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Order matters: required field, then brokerage limit with fixed arguments, then the VSquare
    ''' group; the first failure ends the chain and its message is the one the user sees.
    ''' </summary>
    Public Function ValidateCharges(Optional ByVal _Runtime As Boolean = False, _
                                    Optional ByVal _ColumnName As String = "VSQUARE", _
                                    Optional ByVal _Caption As String = "VSquare") As Boolean
        If Not ValidateRequired(_Runtime, True) Then
            Return False
        ElseIf Not ValidateBrokerageLimit(True, True, "", "") Then
            Return False
        ElseIf Not ValidateVSquareGroup(_Runtime, _ColumnName, _Caption) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Resetting vp discards the previous check's row data before the range helper fills it; a
    ''' failure is flagged on the end column, not the start column.
    ''' </summary>
    Public Function ValidateStartEndRange(Optional ByVal _Message As String = "End rate must be greater than Start.", _
                                          Optional ByVal _StartColumn As String = "STARTRS", _
                                          Optional ByVal _EndColumn As String = "ENDRS", _
                                          Optional ByVal _Runtime As Boolean = False) As Boolean
        vp = Nothing

        vp.Result = EndRangeGreaterStartRange(_StartColumn, _EndColumn, vp.GrvRow, vp.RowHandle, _CurrentGridView)

        If Not vp.Result Then
            ShowGridError(_Message, CInt(vp.RowHandle), _CurrentGridView.Columns(_EndColumn), _Runtime)
        End If

        Return vp.Result
    End Function

    ''' <summary>
    ''' Thin wrapper over NotZeroValue that turns its Object result into a Boolean.
    ''' </summary>
    Public Function NotZeroEndRate(Optional ByVal _Runtime As Boolean = False, _
                                   Optional ByVal _ColumnName As String = "ENDRS", _
                                   Optional ByVal _ShowMsg As Boolean = True) As Boolean
        If Not NotZeroValue(_ColumnName, "", _CurrentGridView, _Runtime, _ShowMsg) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fails when the value equals the maximum exactly or cannot be read; for example a cell
    ''' holding 999999999.9999 fails with the default limit, while 999999999.9998 passes.
    ''' </summary>
    Public Function NotMaxValue(Optional ByVal _Runtime As Boolean = False, _
                                Optional ByVal _MaxValue As Double = 999999999.9999, _
                                Optional ByVal _ColumnName As String = "ENDRS") As Boolean

        If Not ColumnHasValue(_ColumnName, _CurrentGridView) Then Return True

        vp = New WindowsApplication1.ValidateParameters(0)

        If _InGrid1Value(vp.GrvColValue, _ColumnName, vp.GrvRow, vp.RowHandle, _CurrentGridView) Then
            If vp.GrvColValue.Equals(_MaxValue) Then
                vp.Result = False
            End If
        Else
            vp.Result = False
        End If

        If Not vp.Result Then
            ShowGridError("", CInt(vp.RowHandle), _CurrentGridView.Columns(_ColumnName), _Runtime)
        End If

        Return vp.Result
    End Function

    ''' <summary>
    ''' The reverse of NotMaxValue: fails only when the value was read and differs from the maximum;
    ''' an unreadable value leaves Result as the constructor set it.
    ''' </summary>
    Public Function MustBeMaxValue(Optional ByVal _Runtime As Boolean = False, _
                                   Optional ByVal _MaxValue As Double = 999999999.9999, _
                                   Optional ByVal _ColumnName As String = "ENDRS") As Boolean

        vp = New WindowsApplication1.ValidateParameters(0)

        If _InGrid1Value(vp.GrvColValue, _ColumnName, vp.GrvRow, vp.RowHandle, _CurrentGridView) Then
            If Not vp.GrvColValue.Equals(_MaxValue) Then
                vp.Result = False
            End If
        End If

        If Not vp.Result Then
            ' The maximum is put into the message so the user sees the value the cell must hold.
            ShowGridError("" & _MaxValue.ToString & "", CInt(vp.RowHandle), _CurrentGridView.Columns(_ColumnName), _Runtime)
        End If

        Return vp.Result
    End Function

    ''' <summary>
    ''' Compares the cell against a limit looked up for the parent form's firm; skips the check when
    ''' the column has no value or no firm number is set.
    ''' </summary>
    Public Function ValidateBrokerageLimit(Optional ByVal _Runtime As Boolean = False, _
                                           Optional ByVal _ShowMsg As Boolean = False, _
                                           Optional ByVal _ColumnName As String = "BROKRATE", _
                                           Optional ByVal _Caption As String = "Brokerage") As Boolean

        If Not ColumnHasValue(_ColumnName, _CurrentGridView) Then Return True

        vp = New WindowsApplication1.ValidateParameters(0)

        Dim _Message As String = String.Empty
        Dim _Limit As Double
        ' The parent form must be a FrmDpBase; its firm number feeds the lookup.
        Dim _FirmNumber As String = TryCast(_ParentForm, WindowsApplication1.FrmDpBase).GetFirmNumber("")

        If _FirmNumber.Trim.Equals(String.Empty) Then Return True

        ' Apostrophes are doubled so the firm number stays a single literal inside the SQL text.
        Dim _Sql As String = "" & _FirmNumber.Replace("'", "''") & ""

        ' For one database type a random fraction is appended to the SQL before it is encrypted.
        If GlobalData.DatabaseType = "" Then
            Dim _RandomBytes(2) As Byte
            Using _Rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                _Rng.GetBytes(_RandomBytes)
            End Using
            ' Three random bytes give a 24-bit integer divided by 2^24, a fraction in [0, 1);
            ' bytes 128, 0, 0 give 8388608 / 16777216 = 0.5.
            GlobalData.RandomKey = CStr(CSng((_RandomBytes(0) * 65536 + _RandomBytes(1) * 256 + _RandomBytes(2)) / 16777216.0))
            _Sql = _Sql & "" & GlobalData.RandomKey
            Logger.WriteLog(LogCategory.Debug, "" & _Sql)
            _Sql = CommonCryptoEngine.EncryptSql(_Sql, "")
            Logger.WriteLog(LogCategory.Debug, "" & _Sql)
        End If

        ' The query runs only when the cell value could be read; otherwise the check fails without
        ' a message.
        If _InGrid1Value(vp.GrvColValue, _ColumnName, vp.GrvRow, vp.RowHandle, _CurrentGridView) Then
            Dim dt As DataTable = GlobalData.GetDataTable(_Sql, GlobalData.DatabaseType)

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' A null limit means no limit: the check passes, with a notice only when _ShowMsg
                ' is set.
                If IsDBNull(dt.Rows(0)("")) Then
                    If _ShowMsg Then
                        _Message = "" & _Caption & ""
                        ShowGridError(_Message, CInt(vp.RowHandle), _CurrentGridView.Columns(_ColumnName), False)
                    End If

                    Return True
                End If

                _Limit = CDbl(dt.Rows(0)(""))

                ' With a limit of 2.5, a cell value of 3 fails and the message quotes 2.5; a value
                ' equal to the limit passes.
                If vp.GrvColValue > _Limit Then
                    _Message = "" & _Caption & "" & _Limit.ToString
                    ShowGridError(_Message, CInt(vp.RowHandle), _CurrentGridView.Columns(_ColumnName), False)
                    vp.Result = False
                End If
            Else
                ' No rows or no table counts as a failure, but no message is shown on this path.
                vp.Result = False
            End If
        Else
            vp.Result = False
        End If

        If Not vp.Result Then Return False

        Return vp.Result
    End Function

    Public Function NotZeroVSquare(Optional ByVal _Runtime As Boolean = False, _
                                   Optional ByVal _ColumnName As String = "VSQUARE", _
                                   Optional ByVal _Caption As String = "VSquare", _
                                   Optional ByVal _ShowMsg As Boolean = True) As Boolean
        ' CBool is needed because NotZeroValue returns Object.
        Return CBool(NotZeroValue(_ColumnName, _Caption & "", _CurrentGridView, _Runtime, _ShowMsg))
    End Function

    Public Function NotZeroSecondary(Optional ByVal _Runtime As Boolean = False, _
                                     Optional ByVal _ShowMsg As Boolean = True) As Boolean
        Return CBool(NotZeroValue("", "", _CurrentGridView, _Runtime, _ShowMsg))
    End Function

    Public Function NotZeroPrimary(Optional ByVal _Runtime As Boolean = False, _
                                   Optional ByVal _ShowMsg As Boolean = True) As Boolean
        Return CBool(NotZeroValue("", "", _CurrentGridView, _Runtime, _ShowMsg))
    End Function

    ''' <summary>
    ''' Always checks the instance's own grid view, whatever view was passed at construction time.
    ''' </summary>
    Public Function ValidateRequired(Optional ByVal _Runtime As Boolean = False, _
                                     Optional ByVal _ShowMsg As Boolean = True) As Boolean
        Return NotNullOrBlank("", "", _CurrentGridView, _Runtime, _ShowMsg)
    End Function

    Public Function ValidateAmts(Optional ByVal _Runtime As Boolean = False, _
                                 Optional ByVal _ColumnName As String = "VSQUARE", _
                                 Optional ByVal _Caption As String = "VSquare", _
                                 Optional ByVal _StartColumn As String = "STARTRS", _
                                 Optional ByVal _EndColumn As String = "ENDRS", _
                                 Optional ByVal _MaxValue As Double = 9999999.9999) As Boolean

        ' Both form properties are read late-bound by name; when both differ from the compared
        ' values every amount check is skipped.
        If Not CallByName(_ParentForm, "", CallType.Get).Equals("") AndAlso Not CallByName(_ParentForm, "", CallType.Get).Equals("") Then
            Return True
        ElseIf Not ValidateEndRate(_Runtime, "STARTRS", 999999999.9999) Then
            Return False
        ElseIf Not NotMaxValue(_Runtime, _MaxValue, _EndColumn) Then
            Return False
        ElseIf Not ValidateStartEndRange("End rate must be greater than Start.", _StartColumn, _EndColumn, _Runtime) Then
            Return False
        ElseIf Not ValidateCharges(_Runtime, "", "") Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns Object, True when the column has no value and otherwise vp.Result, so callers
    ''' convert it with CBool.
    ''' </summary>
    Public Function NotZeroValue(ByVal _ColumnName As String, _
                                 ByVal _Message As String, _
                                 ByVal cView As GridView, _
                                 ByVal _Runtime As Boolean, _
                                 Optional ByVal _ShowMsg As Boolean = True) As Object

        If Not ColumnHasValue(_ColumnName, cView) Then Return True

        vp = New WindowsApplication1.ValidateParameters(0)

        ' A value that cannot be read counts as a failure, just like a zero.
        If _InGridValue(vp.GrvColValue, _ColumnName, vp.GrvRow, vp.RowHandle, cView) Then
            If vp.GrvColValue.Equals(0.0) Then
                vp.Result = False
            End If
        Else
            vp.Result = False
        End If

        ' Suppressing the message still returns the failure, which lets ValidateVSquareGroup test
        ' checks quietly.
        If Not vp.Result AndAlso _ShowMsg Then
            ShowGridError(_Message, CInt(vp.RowHandle), cView.Columns(_ColumnName), _Runtime)
        End If

        Return vp.Result
    End Function

End Class
End Namespace
