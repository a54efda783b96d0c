' Resets this partial form's selection controls and fills its cascading firm, branch, family and
' client combo lists from the database. fieldsclear returns the form to its starting state:
' controls cleared and locked, the dependent combos and buttons disabled, the brokerage grids
' unbound, and the first firm preselected. FillFirmnumber takes a selector word, builds the
' matching SELECT, encrypts it when the database type is "SQL", reads rows through
' ldconn.LD_DataReader and reloads one combo. Later cases read the text of earlier combos, so firm
' must be set before branch, branch before family, and family before client. Option Compare Text
' makes the Select Case match on lcvalue case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs every query for this form through LD_DataReader.
    ''' </summary>
    Dim ldconn As LDconnection
    ''' <summary>
    ''' Supplies the helpers that clear and lock the form's controls in fieldsclear.
    ''' </summary>
    Dim ldcommon As LDcommonFunctions
    ''' <summary>
    ''' Cleared by fieldsclear, but FillFirmnumber declares its own local strsql, which hides this
    ''' field inside that method.
    ''' </summary>
    Dim strsql As String
    ''' <summary>
    ''' These four flags are all set back to True together by fieldsclear.
    ''' </summary>
    Dim GcqueryRun As Boolean
    Dim GcqueryRunFn As Boolean
    Dim GcqueryRunbr As Boolean
    Dim GcqueryRunfa As Boolean

    Private Sub fieldsclear()
        Try
            strsql = ""
            ' Blank every control and switch off editing first, then selectively re-enable or
            ' reset the pieces below.
            ldcommon.LD_ClearControls(Me)
            ldcommon.LD_EnableChange(Me, False)
            ccboclient.Enabled = False
            ccboBranch.Enabled = False
            ccbofamily.Enabled = False
            cmdRefresh.Enabled = False
            cmdExcel.Enabled = False
            cmdSave.Enabled = False
            ' The client type group is left editable so a filter can be picked before the client
            ' list is loaded.
            rdgrpclienttype.Properties.ReadOnly = False
            GcqueryRun = True
            GcqueryRunFn = True
            GcqueryRunbr = True
            GcqueryRunfa = True
            ' Index 0 makes the "clientcode" case in FillFirmnumber filter on institutional
            ' clients (DLR_INSTFLAG = 'Y').
            rdgrpclienttype.SelectedIndex = 0
            Rdgrprecselection.SelectedIndex = 0
            Rdgrprecselection.Enabled = False
            lblclientname.Text = ""

            ' Unbinding the five brokerage grids drops any rows shown for an earlier selection.
            grconldcarryforwardbrokerage.DataSource = Nothing
            grconlddeliverybrokerage.DataSource = Nothing
            grconldextrabrokerage.DataSource = Nothing
            grconldjobbingbrokerage.DataSource = Nothing
            grconldturnoverbrokerage.DataSource = Nothing

            grvwextrabrokerage.OptionsBehavior.Editable = False
            grvwldcarryforbrokerage.OptionsBehavior.Editable = False
            grvwldjobbingbrokerage.OptionsBehavior.Editable = False
            grvwldturnoverbrokerage.OptionsBehavior.Editable = False
            grvwextrabrokerage.OptionsBehavior.Editable = False
            ccboFirmnumber.Enabled = True
            ' Items(0) needs the firm list to be filled already; if it is empty this throws and
            ' the Catch below reports it.
            ccboFirmnumber.Text = ccboFirmnumber.Properties.Items(0).Value
            ccboFirmnumber.Focus()
        Catch ex As Exception
            ' lnno stays 0 unless the stack trace names LDC.vb with a line number.
            Dim lnno As Integer
            ' The regex is given a one-second timeout, so a pathological stack trace cannot stall
            ' the handler.
            If Regex.IsMatch(ex.StackTrace, "LDC.vb:line\s(\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "LDC.vb:line\s(\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lnno = CInt(Regex.Match(ex.StackTrace, "LDC.vb:line\s(\d+)", RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
                End If
            End If
            XtraMessageBox.Show(Me, "Error Occured. Error is : " & ex.Message & " in module " & System.Reflection.MethodBase.GetCurrentMethod().Name & "at line number : " & lnno, "LDC - Error")
        End Try
    End Sub

    ''' <summary>
    ''' lcvalue is one of "Firmnumber", "Branch", "Familycode" or "clientcode"; any other value
    ''' matches no case and nothing happens. It is passed ByRef but never assigned.
    ''' </summary>
    Public Sub FillFirmnumber(ByRef lcvalue As String)
        Dim dt As OracleDataReader
        ' Passed empty to LD_DataReader on every call.
        Dim Lcfromdate As String = ""
        Dim strsql As String = ""
        Try
            Select Case lcvalue
                Case "Firmnumber"

                    ccboFirmnumber.Properties.Items.Clear()

                    strsql = ""
                    strsql &= "SELECT   DISTINCT   "
                    ' The '000' format pads the firm number to three digits and ltrim drops
                    ' Oracle's sign space, so firm 5 named ACME becomes the item "005 ACME". Only
                    ' firms flagged SYP_BROK_AND_RETAIN = 'Y' are listed.
                    strsql &= "ltrim(rtrim(to_char(syp_frm_comno,'000'))) || ' ' || syp_comp_name AS NAME FROM   tbl_sys_prmtr where  SYP_BROK_AND_RETAIN='Y'  "
                    ' For the "SQL" database type a random Rnd value kept in TORVEDOR.Glockcod is
                    ' appended as an extra AND term, the plain command is logged, then the text is
                    ' encrypted with CommonCryptoEngine.EncryptSql and logged again; other
                    ' database types send the plain text.
                    If TORVEDOR.gdatabaseType = "SQL" Then
                        TORVEDOR.Glockcod = Rnd()
                        strsql = strsql & " and  " & Glockcod
                        Logger.WriteLog(LogCategory.Info, "Command : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "SQL_QUERY_PASSWORD")
                        Logger.WriteLog(LogCategory.Info, "Command Query Final : " & strsql)
                    End If
                    dt = ldconn.LD_DataReader(strsql, gcompdbsyspara1name, gcompdbsyspara1path, gcompdbsyparatablename(0), Lcfromdate, Nothing, gdatabaseType)

                    ' A missing reader or an empty result leaves the combo empty, since its items
                    ' were cleared above.
                    If dt Is Nothing Then
                        Exit Sub
                    End If

                    If dt.HasRows = False Then
                        dt.Close()
                        Exit Sub
                    End If
                    While dt.Read
                        ' DBNull names are added as empty strings so the list keeps one entry per
                        ' row.
                        ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(dt.Item("NAME")), "", dt.Item("NAME")))
                        ' These properties are reassigned on every row with the same values; Space
                        ' closes the dropdown and typing into the editor is hidden.
                        ccboFirmnumber.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        ccboFirmnumber.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    End While
                    dt.Close()
                    ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Case "Branch"

                    ccboBranch.Properties.Items.Clear()

                    strsql = ""
                    strsql &= "SELECT   DISTINCT   "
                    ' Single quotes in the firm text are doubled so they cannot end the SQL
                    ' literal early.
                    strsql = strsql & "BRN_FRM_BRNNO AS NAME FROM tbl_brn_mast  where  BRN_FRM_COMNO='" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
                    strsql &= ""
                    strsql &= ""

                    If TORVEDOR.gdatabaseType = "SQL" Then
                        TORVEDOR.Glockcod = Rnd()
                        strsql = strsql & " and  " & Glockcod
                        Logger.WriteLog(LogCategory.Info, "Command : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "SQL_QUERY_PASSWORD")
                        Logger.WriteLog(LogCategory.Info, "Command Query Final : " & strsql)
                    End If
                    dt = ldconn.LD_DataReader(strsql, gcompdbsyspara1name, gcompdbsyspara1path, gcompdbsyparatablename(0), Lcfromdate, Nothing, gdatabaseType)

                    If dt Is Nothing Then
                        Exit Sub
                    End If

                    If dt.HasRows = False Then
                        dt.Close()
                        Exit Sub
                    End If
                    While dt.Read
                        ccboBranch.Properties.Items.Add(IIf(IsDBNull(dt.Item("NAME")), "", dt.Item("NAME")))
                        ccboBranch.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        ccboBranch.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    End While
                    dt.Close()
                    ccboBranch.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Case "Familycode"

                    ' Family codes are filtered by branch, so nothing is loaded until a branch is
                    ' chosen.
                    If ccboBranch.Text = "" Then
                        Exit Sub
                    End If
                    ccbofamily.Properties.Items.Clear()

                    strsql = ""
                    strsql &= "SELECT   DISTINCT   "
                    strsql = strsql & "FAM_FAMCD AS NAME FROM   tbl_fam_mast where  FAM_FRM_COMNO='" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
                    ' With "entire branch" unchecked, only the checked branches are used;
                    ' LD_splitString's result loses its last character, so an empty result would
                    ' make Substring throw into the Catch.
                    If chkEntirebranch.CheckState = CheckState.Unchecked Then
                        Dim lcbranch As String = LD_splitString(ccboBranch.Text)
                        strsql = strsql & "and FAM_BRNCD in (" & lcbranch.Substring(0, lcbranch.Length - 1) & ")"
                    End If
                    strsql &= ""
                    If TORVEDOR.gdatabaseType = "SQL" Then
                        TORVEDOR.Glockcod = Rnd()
                        strsql = strsql & " and  " & Glockcod
                        Logger.WriteLog(LogCategory.Info, "Command : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "SQL_QUERY_PASSWORD")
                        Logger.WriteLog(LogCategory.Info, "Command Query Final : " & strsql)
                    End If
                    dt = ldconn.LD_DataReader(strsql, gcompdbsyspara1name, gcompdbsyspara1path, gcompdbsyparatablename(0), Lcfromdate, Nothing, gdatabaseType)

                    If dt Is Nothing Then
                        Exit Sub
                    End If

                    If dt.HasRows = False Then
                        ' Unlike the firm and branch cases, an empty family result is reported to
                        ' the user.
                        Dim dg As DialogResult = XtraMessageBox.Show("No Familycodes found.", "LDC - " & Me.Text)
                        dt.Close()
                        Exit Sub
                    End If
                    While dt.Read
                        ccbofamily.Properties.Items.Add(IIf(IsDBNull(dt.Item("NAME")), "", dt.Item("NAME")))
                        ccbofamily.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        ccbofamily.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    End While
                    ' "All" is appended after the real codes, so it always shows last.
                    ccbofamily.Properties.Items.Add("All")
                    dt.Close()
                    ccbofamily.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Case "clientcode"
                    ccboclient.Properties.Items.Clear()

                    strsql = ""
                    strsql &= "Select   DISTINCT   "
                    strsql &= "DLR_NAME as Name from tbl_dealer_mast "
                    strsql = strsql & "where DLR_CLICD=1 and  DLR_FRM_COMNO='" & Replace(ccboFirmnumber.Text, "'", "''") & "' "
                    strsql &= ""
                    strsql &= ""

                    ' Index 0 gives institutional clients, 1 non-NRI clients without the
                    ' institutional flag, 2 "(NRI)" named clients without it, and 3 clients with
                    ' DLR_NRI_FII = 'Y'. NVL counts a null flag as 'N'.
                    Select Case rdgrpclienttype.SelectedIndex
                        Case 0 '--- For selecting Inst Client 
                            strsql &= " AND NVL(DLR_INSTFLAG,'N') ='Y' "
                        Case 1 '--- For selecting  non Client 
                            strsql &= " AND  DLR_NAME not  like '%(NRI)%' and NVL(DLR_INSTFLAG,'N') ='N' "
                        Case 2 '--- For selecting NRI Client 
                            strsql &= " AND  DLR_NAME  like '%(NRI)%' and NVL(DLR_INSTFLAG,'N') ='N' "
                        Case 3 '--- For selecting NRI FID Client 
                            strsql &= " AND  NVL(DLR_NRI_FII,'N')='Y'"
                    End Select

                    ' Branch and family limits are applied only when their "entire" boxes are
                    ' unchecked, using the same trailing-character trim as the family case.
                    If chkEntirebranch.CheckState = CheckState.Unchecked Then
                        Dim lcbranch As String = LD_splitString(ccboBranch.Text)
                        strsql = strsql & " and dlr_brnno in (" & lcbranch.Substring(0, lcbranch.Length - 1) & ")"
                    End If
                    If chkentirefamily.CheckState = CheckState.Unchecked Then
                        Dim lcfamily As String = LD_splitString(ccbofamily.Text)
                        strsql = strsql & "  and DLR_FAMNO in (" & lcfamily.Substring(0, lcfamily.Length - 1) & ")"
                    End If
                    strsql &= ""

                    If TORVEDOR.gdatabaseType = "SQL" Then
                        TORVEDOR.Glockcod = Rnd()
                        strsql = strsql & " and  " & Glockcod
                        Logger.WriteLog(LogCategory.Info, "Command : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "SQL_QUERY_PASSWORD")
                        Logger.WriteLog(LogCategory.Info, "Command Query Final : " & strsql)
                    End If

                    dt = ldconn.LD_DataReader(strsql, gcompdbsyspara1name, gcompdbsyspara1path, gcompdbsyparatablename(0), Lcfromdate, Nothing, gdatabaseType)

                    If dt Is Nothing Then
                        Exit Sub
                    End If

                    If dt.HasRows = False Then
                        ' As with family codes, an empty client result is reported before leaving.
                        Dim dg As DialogResult = XtraMessageBox.Show("No Client code found.", "LDC - " & Me.Text)
                        dt.Close()
                        Exit Sub
                    End If
                    While dt.Read
                        ccboclient.Properties.Items.Add(IIf(IsDBNull(dt.Item("NAME")), "", dt.Item("NAME")))
                        ccboclient.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        ccboclient.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    End While
                    dt.Close()
                    ccboclient.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            End Select
        Catch ex As Exception
            ' Any failure, including an Items or Substring exception above, is logged and shown
            ' through TORVEDOR.LD_ErrorLogAndDisplay rather than the inline line-number parsing
            ' used in fieldsclear.
            TORVEDOR.LD_ErrorLogAndDisplay(ex, Me)
        End Try

    End Sub

End Class
