' Loads the back-office terminal screen's lookups, display list and grid, and fills the edit
' controls for one terminal. Every method asks objclsLdmasterdetails.getLDBackofficeTerminal for
' an XML string, choosing the query by its integer second argument (1, 5, 6, 7, 8 or 10). It then
' turns the XML into a DataTable with CreateDataTableFromXML and binds it or reads it. gStrType
' decides whether a firm number is passed as a filter. FillterminalDetails stores the terminal's
' CSLDEL value in gStrFOFirmNo, which FillLookUpProductCategory later reads for the hosagent
' group. Option Compare Text makes the = string tests here, such as the LOCAL = DF_YES check,
' ignore case.
Option Compare Text

Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Query object shared by every method here; it is declared without New, so it must be assigned
    ''' before any of them runs, or each call fails inside its Try and goes to Handle_Exception.
    ''' </summary>
    Dim objclsLdmasterdetails As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Kept at form level because it stays bound to DnFillDisplay1 after Filldnbar returns.
    ''' </summary>
    Dim dtFill As DataTable
    ''' <summary>
    ''' User group, compared with DF_FO_USER_GROUP and DF_HOSAGENT_USER_GROUP to decide whether
    ''' queries 5 and 6 get a firm filter.
    ''' </summary>
    Dim gStrType As String
    ''' <summary>
    ''' Set from CSLDEL of the last terminal loaded; until then it is Nothing, which VB treats as
    ''' equal to "" in the test in FillLookUpProductCategory.
    ''' </summary>
    Dim gStrFOFirmNo As String

    Private Sub FillLookUpProductCategory()
        Try
            Dim StrFirmNo As String = ""
            Dim inti As Integer = 0
            StrFirmNo = ""
            Dim dtProdCateg As New DataTable
            Dim strXml As String = ""
            Dim Strmsg As String = ""

            ' Only the FO and hosagent groups send a firm number to query 5; every other group
            ' sends an empty firm argument.
            If gStrType = DF_FO_USER_GROUP Or gStrType = DF_HOSAGENT_USER_GROUP Then

                If gStrType = DF_FO_USER_GROUP Then
                    ' The FO group filters by the firm chosen in CmbFirmNumber, with single quotes
                    ' removed.
                    StrFirmNo = String.Format("{0}", CmbFirmNumber.EditValue.ToString.Trim.Replace("'", ""))
                Else
                    ' The hosagent group filters by the firm of the last loaded terminal; if none
                    ' was loaded, StrFirmNo stays "" and the call matches the one for other
                    ' groups.
                    If Not gStrFOFirmNo = "" Then
                        StrFirmNo = String.Format("{0}", gStrFOFirmNo.Trim.Replace("'", ""))
                    End If
                End If
                strXml = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 5, "", StrFirmNo, "", gStrNodeID)
            Else
                strXml = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 5, "", "", "", gStrNodeID)
            End If
            dtProdCateg = CreateDataTableFromXML(strXml, gInt_BRD_DATA_AREA, gStrModuleCode_CM, gstrSCREEN_NAME_CM(0), Strmsg, gStrNodeID)
            ' The display member CodeAndDeclaration is the same column that FillterminalDetails
            ' writes into LeProductCategory.Text.
            With LeProductCategory
                .Properties.DataSource = dtProdCateg
                .Properties.DisplayMember = "CodeAndDeclaration"
                .Properties.ValueMember = "CodeKey"
            End With
        Catch ex As Exception
            Handle_Exception(ex, Me)
        End Try
    End Sub

    Private Sub fillExChangeCode()
        Try
            Dim Strmsg As String = ""
            Dim strXml As String = ""
            Dim dtex As New DataTable
            Dim StrFirmNo As String = CStr(CmbFirmNumber.EditValue)
            Dim strFirmValue As String
            If gStrType = DF_FO_USER_GROUP Or gStrType = DF_HOSAGENT_USER_GROUP Then

                ' A trailing comma marks a multi-firm value: it is cut off and the other commas
                ' are removed, so "12,34," becomes "1234". Without a trailing comma the value
                ' passes unchanged, so "12,34" stays "12,34". Unlike FillLookUpProductCategory,
                ' quotes are not stripped here.
                If StrFirmNo.EndsWith(",") Then
                    strFirmValue = String.Format("{0}", StrFirmNo.Substring(0, StrFirmNo.Length - 1).Replace(",", ""))
                Else
                    strFirmValue = String.Format("{0}", StrFirmNo)
                End If
                strXml = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 6, "", strFirmValue, "", gStrNodeID)
            Else
                strXml = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 6, "", "", "", gStrNodeID)
            End If
            dtex = CreateDataTableFromXML(strXml, gInt_BRD_DATA_AREA, gStrModuleCode_CM, gstrSCREEN_NAME_CM(0), Strmsg, gStrNodeID)
            With leexchangeCode
                ' An empty result leaves the previous data source on the lookup instead of
                ' clearing it.
                If (dtex.Rows.Count > 0) Then
                    .Properties.DataSource = dtex
                    .Properties.DisplayMember = "EXCODE"
                    .Properties.ValueMember = "EXCODE"
                End If

            End With

        Catch ex As Exception
            Handle_Exception(ex, Me)
        End Try

    End Sub
    Private Sub Filldnbar()
        Try
            Dim strXml As String = ""
            Dim Strmsg As String = ""
            ' Query 1 gets no firm or terminal filter, whatever the user group.
            strXml = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 1, "", "", "", gStrNodeID)
            dtFill = CreateDataTableFromXML(strXml, gInt_BRD_DATA_AREA, gStrModuleCode_CM, gstrSCREEN_NAME_CM(0), Strmsg, gStrNodeID)
            DnFillDisplay1.DataSource = dtFill
        Catch e As Exception
            Handle_Exception(e, Me)
        End Try
    End Sub

    Private Sub FillGrid()           ''method for filling the grid(GrConTerminalParameter) on after the save and update operation.
        Try
            Dim strXml As String = ""
            ' Query 7 is also unfiltered, so the grid lists all rows the query returns, for every
            ' user group.
            strXml = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 7, "", "", "", gStrNodeID)
            Dim Strmsg As String = ""
            Dim dtLoadGrid As New DataTable
            dtLoadGrid = CreateDataTableFromXML(strXml, gInt_BRD_DATA_AREA, gStrModuleCode_CM, gstrSCREEN_NAME_CM(0), Strmsg, gStrNodeID)
            grConTerminalParameter.DataSource = dtLoadGrid
            ' Headers are set before the widths, and each column is fetched by name, so these
            ' names must match the columns in the query 7 XML.
            SetGridHeader(grVwTerminalParam)
            'Here all the column are formatted because in initial it take some default value 
            'which is longer to header declaration due to which header name was not visible properly.
            'wother this is only used to set the default column size of the grid at the time of loading 
            'so that user will not require to resize.
            grVwTerminalParam.Columns("FIRMNO").Width = CONST_GRDTERMINALNO_SIZE
            grVwTerminalParam.Columns("ExCode").Width = CONST_GRDFIRMNOCOLUMN_SIZE
            grVwTerminalParam.Columns("TRMNO").Width = CONST_GRDCOMMENTCOLUMN_SIZE
            grVwTerminalParam.Columns("COMMENT").Width = CONST_GRDCOMMENTCOLUMN_SIZE
            grVwTerminalParam.Columns("BKTIME").Width = CONST_GRDFIRMNOCOLUMN_SIZE
            grVwTerminalParam.Columns("BOSYBK").Width = CONST_GRDFIRMNOCOLUMN_SIZE
            grVwTerminalParam.Columns("delCharInCode").Width = CONST_GRDFIRMNOCOLUMN_SIZE
            grVwTerminalParam.Columns("DAYSTART").Width = CONST_GRDFIRMNOCOLUMN_SIZE
            grVwTerminalParam.Columns("LCIFUTME").Width = CONST_GRDFIRMNOCOLUMN_SIZE
            grVwTerminalParam.Columns("LCFUTDA").Width = CONST_GRDTERMINALNO_SIZE
            grVwTerminalParam.Columns("MINNUM").Width = CONST_GRDCHAR_SIZE
            grVwTerminalParam.Columns("MAXNUM").Width = CONST_GRDCHAR_SIZE
            grVwTerminalParam.Columns("JDACC").Width = CONST_GRDCHAR_SIZE

        Catch ex As Exception
            Handle_Exception(ex, Me)
        End Try

    End Sub
    ''This sub method will populate all the controls with the details of the given terminal.
    Private Sub FillterminalDetails(ByVal pstrterminalno As String)
        Try
            Dim strxml As String = ""
            ' Query 8 takes the terminal number as its third argument.
            strxml = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 8, pstrterminalno, "", "", gStrNodeID)
            Dim strsubcostcode As String = ""
            Dim strresponse As String = ""
            Dim dtterminal As New DataTable
            Dim StrExCode As String = ""
            Dim StrProductCategory As String = ""
            dtterminal = CreateDataTableFromXML(strxml, gInt_BRD_DATA_AREA, gStrModuleCode_CM, gstrSCREEN_NAME_CM(0), strresponse, gStrNodeID)
            ' Only the first row is used. If no row comes back, the controls and gStrFOFirmNo keep
            ' their earlier values, and the name lookups below still run on whatever codes the
            ' text boxes hold.
            If dtterminal.Rows.Count > 0 Then
                ' Saved so a later FillLookUpProductCategory call from a hosagent user filters by
                ' this terminal's firm.
                gStrFOFirmNo = dtterminal.Rows(0).Item("CSLDEL").ToString.Trim
                StrExCode = dtterminal.Rows(0).Item("ExCode").ToString.Trim
                leexchangeCode.Text = StrExCode
                cTxtTerminalNo.Text = dtterminal.Rows(0).Item("TRMNO").ToString.Trim
                cTxtIncludeExcludeCode.Text = dtterminal.Rows(0).Item("INCODE").ToString.Trim
                cTxtJobbingClient.Text = dtterminal.Rows(0).Item("JOBBC").ToString.Trim
                cTxtdelCharInCode.Text = dtterminal.Rows(0).Item("delCharInCode").ToString.Trim
                ' Any LOCAL value other than DF_YES, including an empty one, clears the check box.
                If dtterminal.Rows(0).Item("LOCAL").ToString.Trim = DF_YES Then
                    ChkInternalTerminal.CheckState = CheckState.Checked
                Else
                    ChkInternalTerminal.CheckState = CheckState.Unchecked
                End If
                CmbcharAppearanceIncode.Text = dtterminal.Rows(0).Item("DAYSTART").ToString.Trim
                cTxtDeliveryCode.Text = dtterminal.Rows(0).Item("PRODCOD").ToString.Trim
                SPLeftChar.Text = dtterminal.Rows(0).Item("MINNUM").ToString.Trim
                SpRightChar.Text = dtterminal.Rows(0).Item("MAXNUM").ToString.Trim
                cTxtProClient.Text = dtterminal.Rows(0).Item("JDACC").ToString.Trim
                StrProductCategory = dtterminal.Rows(0).Item("CodeAndDeclaration").ToString.Trim
                LeProductCategory.Text = StrProductCategory
            End If
            ' Query 10 resolves a client code to its KSMNAME. It is run three times, for the
            ' jobbing, pro and delivery codes, and must run after the text boxes above are filled,
            ' since it reads their Text.
            strsubcostcode = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 10, cTxtJobbingClient.Text, "", "", gStrNodeID)
            Dim dtcostcode As New DataTable
            dtcostcode = CreateDataTableFromXML(strsubcostcode, gInt_BRD_DATA_AREA, gStrModuleCode_CM, gstrSCREEN_NAME_CM(0), strresponse, gStrNodeID)
            ' An unknown or empty code blanks the name box instead of leaving the previous
            ' terminal's name.
            If dtcostcode.Rows.Count > 0 Then
                cTxtJobbingClientName.Text = dtcostcode.Rows(0).Item("KSMNAME").ToString.Trim

            Else
                cTxtJobbingClientName.Text = ""
            End If
            Dim strProclient As String = ""
            strProclient = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 10, cTxtProClient.Text, "", "", gStrNodeID)
            Dim dtproclientvalue As New DataTable
            dtproclientvalue = CreateDataTableFromXML(strProclient, gInt_BRD_DATA_AREA, gStrModuleCode_CM, gstrSCREEN_NAME_CM(0), strresponse, gStrNodeID)
            If dtproclientvalue.Rows.Count > 0 Then
                cTxtProClientName.Text = dtproclientvalue.Rows(0).Item("KSMNAME").ToString.Trim

            Else
                cTxtProClientName.Text = ""

            End If

            Dim strsubcode As String = ""
            strsubcode = objclsLdmasterdetails.getLDBackofficeTerminal(gStrUserType, 10, cTxtDeliveryCode.Text, "", "", gStrNodeID)
            Dim dtrecord As New DataTable
            dtrecord = CreateDataTableFromXML(strsubcode, gInt_BRD_DATA_AREA, gStrModuleCode_CM, gstrSCREEN_NAME_CM(0), strresponse, gStrNodeID)
            If dtrecord.Rows.Count > 0 Then
                cTxtDeliveryClientName.Text = dtrecord.Rows(0).Item("KSMNAME").ToString.Trim
            Else
                cTxtDeliveryClientName.Text = ""

            End If
            ' Uses the terminal number just written to the text box, with Nothing as the second
            ' argument.
            ShowTerminalCommentDetails(cTxtTerminalNo.Text, Nothing)
        Catch ex As Exception
            ' A failure at any step skips the rest, so the controls already filled keep the new
            ' values while the rest show the previous terminal's data.
            Handle_Exception(ex, Me)
        End Try
    End Sub
End Class
