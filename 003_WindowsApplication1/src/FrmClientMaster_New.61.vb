' Handles the account type lookup on the client master form and filters the multi-firm grids.
' Selecting a type stores a code in shared ClsCommon state. Validating it checks the choice,
' enables tabs, fills the KRA POS code and CDSL defaults, then locks the lookup and moves focus to
' the client code. The filter methods push one ColumnFilterInfo onto a fixed set of columns, but
' only in EDIT or NO OPERATION mode. Option Compare Text makes string comparisons such as "EDIT"
' ignore case.
Option Compare Text
Imports CCMDXValidation.CCMDxValidation
Imports WindowsApplication1.UserMgtServices.UserData
Imports WindowsApplication1.ClsCommon
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports CCMDXValidation
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Current operation mode, compared with "EDIT", "NO OPERATION" and "". Most handlers here
    ''' return at once when it is empty.
    ''' </summary>
    Friend vFilledActionType As String

    ''' <summary>
    ''' When True, the Validating handler skips every account type check and all the side effects
    ''' that follow them.
    ''' </summary>
    Friend vEditEnabled As Boolean

    ''' <summary>
    ''' Sends the same filter to each listed column of loUsrMultiFirm in turn. Each call first
    ''' clears every filter in that column's view, so for columns sharing a view, only the last one
    ''' listed keeps its filter.
    ''' </summary>
    Public Sub FilterColByFirm(Optional lcFilter As DevExpress.XtraGrid.Columns.ColumnFilterInfo = Nothing)
        ' Filtering applies only while editing or browsing. Other modes leave the grids as they
        ' are.
        If vFilledActionType <> "EDIT" AndAlso vFilledActionType <> "NO OPERATION" Then Return


        SetFilterCriteria(loUsrMultiFirm.GridColumn57, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn69, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn62, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn166, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn146, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn77, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn93, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn85, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn101, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn324, lcFilter)
        '27sep2024,SEBI/NSE
        SetFilterCriteria(loUsrMultiFirm.ColFirm, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.colFirmNumber, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn154, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn133, lcFilter)
        SetFilterCriteria(loUsrMultiFirm.GridColumn297, lcFilter)
    End Sub

    Private Sub FilterColByClientType(ByVal lcClientType As String)
        If vFilledActionType <> "EDIT" AndAlso vFilledActionType <> "NO OPERATION" Then Return

        Dim lcFilter As DevExpress.XtraGrid.Columns.ColumnFilterInfo
        ' An empty client type gives a filter with no criteria. A type such as "R" gives
        ' "([fhClientSelection] = 'R')".
        If lcClientType.Equals(String.Empty) Then
            lcFilter = New ColumnFilterInfo()
        Else
            lcFilter = New ColumnFilterInfo("([fhClientSelection] = '" & lcClientType & "')", String.Empty)
        End If

        FilterColByFirm(lcFilter)
    End Sub

    Private Sub SetFilterCriteria(ByVal lcGrdColumn As DevExpress.XtraGrid.Columns.GridColumn, ByVal lcFilter As DevExpress.XtraGrid.Columns.ColumnFilterInfo)
        ' ClearColumnsFilter removes filters on all columns of the view, not just this one, before
        ' this column's filter is set.
        lcGrdColumn.View.ClearColumnsFilter()
        lcGrdColumn.FilterInfo = lcFilter
    End Sub

    Private Sub leAcType_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAcType.EditValueChanged
        ' leAcType_EditValueChanged() ACCOUNT TYPE EDIT VALUE EVENT
        Try

            ' Reads fnAttrib1Code from the selected row into the shared vResultID. A missing row
            ' or a non-numeric code throws inside the Try, the error is swallowed, and vResultID
            ' keeps its old value.
            ClsCommon.vResultID = CLng(leAcType.GetColumnValue("fnAttrib1Code").ToString.Trim)
        Catch ex As Exception

        End Try

    End Sub
    ' On 06 APR 2020
    Private Sub leAcType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leAcType.KeyDown
        Try
            If vFilledActionType = "" Then
                Return
            End If
            ' Space makes the popup open on typing. Validating sets ImmediatePopup back to False.
            If e.KeyCode = Keys.Space Then
                leAcType.Properties.ImmediatePopup = True
            End If
        Catch ex As Exception
            ClsCommon.GetError(ex, Nothing)
        End Try
    End Sub

    Private Sub leAcType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles leAcType.KeyPress
        Try
            If vFilledActionType = "" Then
                Return
            End If
            If e.KeyChar = Chr(Keys.Space) Then
            End If
        Catch ex As Exception
            ClsCommon.GetError(ex, Nothing)
        End Try
    End Sub

    Private Sub leAcType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leAcType.Validating

        ' leAcType_Validating() ACCOUNT TYPE VALIDATING EVENT
        If vFilledActionType = "" Then
            Return
        End If
        leAcType.Properties.ImmediatePopup = False
        Try

            ' Checks run only in a real mode other than NO OPERATION, and only when editing is not
            ' enabled.
            If vFilledActionType <> "NO OPERATION" And vFilledActionType.Trim <> "" And vEditEnabled = False Then
                ' ON 05-07-2011
                '----------------
                e.Cancel = False
                If leAcType.Text.Trim = "" Then
                    XtraMessageBox.Show("Please Select Account Type",
                                                   Text,
                                                   MessageBoxButtons.OK,
                                                   MessageBoxIcon.Error)
                    ' Cancelling keeps focus in the lookup until a type is chosen.
                    e.Cancel = True
                Else
                    If ClsCommon.vFilledType = "CM" Then
                        ' In CM mode, values 1, 2 and 4 are refused. Per the message, these are
                        ' CM, CM-FOR and CLIENT COMP.
                        If leAcType.EditValue = 1 Or leAcType.EditValue = 2 Or leAcType.EditValue = 4 Then
                            XtraMessageBox.Show("CM Code Can Not Be Updated Please Select Other Than CM,CM-FOR,CLIENT COMP",
                                                           Text,
                                                           MessageBoxButtons.OK,
                                                           MessageBoxIcon.Error)
                            leAcType.Focus()
                            e.Cancel = True
                            Return
                        End If
                    End If
                    Cursor = Cursors.WaitCursor
                    ' -------------------------------------------------------------
                    ClsCommon.vResultID = leAcType.EditValue
                    ' =============================================================
                    ' ENABLE DISABLE GROUP CONTROL FUNCTION
                    '----------------------------------------
                    EnableDisableTab(ClsCommon.vResultID)
                    If vFilledActionType <> "" Then
                        loUsrLDDetails.grpldbankdetails.Enabled = True
                        loUsrLDDetails.grpldDPDetails.Enabled = True
                    End If
                    ' The saved id and text keep the chosen type. Disabling the lookup then stops
                    ' it from being changed for the rest of this entry.
                    ClsCommon.vSavedResultID = ClsCommon.vResultID
                    ClsCommon.vSavedResultText = leAcType.Text.ToString()
                    leAcType.Enabled = False
                    ' Maps the type to a KRA POS code. For example, type 3 gives vfhCDSL, and type
                    ' 6 gives vfhEDEL when vfhKraPOSCode is 1, otherwise vfhCDSL. Any other type
                    ' leaves the field unchanged.
                    Select Case ClsCommon.vResultID
                        Case 1, 6, 7
                            If ClsCommon.vfhKraPOSCode = 1 Then
                                loUsrKRADetails.ctxtfhkraposcode.Text = ClsCommon.vfhEDEL
                            Else
                                loUsrKRADetails.ctxtfhkraposcode.Text = ClsCommon.vfhCDSL
                            End If
                        Case 2, 3
                            loUsrKRADetails.ctxtfhkraposcode.Text = ClsCommon.vfhCDSL
                        Case 4, 5
                            loUsrKRADetails.ctxtfhkraposcode.Text = ClsCommon.vfhEDEL
                    End Select
                    ' =============================================================
                    If vFilledActionType = "EDIT" Then
                        ' When editing types 2, 3, 6 or 7, the CDSL defaults are set on both
                        ' EditValue and Text before FillCDSLLookup runs, and the sign attachment
                        ' flag is checked.
                        If leAcType.EditValue = 2 Or leAcType.EditValue = 3 Or leAcType.EditValue = 6 Or leAcType.EditValue = 7 Then
                            loUsrCDSLDetails.lecdslCASMode.EditValue = "3"
                            loUsrCDSLDetails.lecdslCASMode.Text = "Demat Only"
                            loUsrCDSLDetails.lecdslCASFlag.EditValue = "03"
                            loUsrCDSLDetails.lecdslCASFlag.Text = "03"
                            loUsrCDSLDetails.lecdslPreferredDP.EditValue = "05"
                            loUsrCDSLDetails.lecdslPreferredDP.Text = "CDSL"
                            loUsrCDSLDetails.FillCDSLLookup()
                            loUsrCDSLDetails.chkcdslsignattachflag.Checked = True
                        End If
                    End If
                    SetDummyGrid()
                    '------------------------------------ 25/05/2010
                    ' ENABLED CTXTACCODE
                    ctxtClientCode.Enabled = True
                    '------------------------------------
                    Cursor = Cursors.Arrow

                    ' The general info validation provider is switched off once a type has been
                    ' accepted.
                    loUsrGenInfo.DxValidationProvider1.DisableValidation()

                    ctxtClientCode.Focus()
                    If vFilledActionType = "EDIT" Then

                        ' While editing, the demise intimation date is blanked and locked.
                        loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Enabled = False
                        loUsrCDSLDetails.ddpcdslDemiseIntimationDate.Text = ""
                    End If
                End If
            End If

        Catch ex As Exception
            ' Restores the arrow cursor, because an exception after the WaitCursor was set would
            ' otherwise leave it showing.
            Cursor = Cursors.Arrow
            ClsCommon.GetError(ex, Nothing)
        End Try
    End Sub

End Class
