' Picks one editor for a single column of the loUsrNSDLDetails.grvwnsdlholderdt grid from a key
' string, sets it up, and attaches it as that column's ColumnEdit. Editors come in three kinds:
' check boxes that store one of two text values, upper- or lower-cased text boxes with a length
' cap, and drop-down lookups filled from a database query. A lookup builds its query from
' string-table text, optionally salts and encrypts it through GlobalSettings, fetches rows with
' DataHelper.GetDataTable, and binds the result's DefaultView. Option Compare Text makes both the
' Select Case key match and the CryptoStatus test ignore letter case. Columns are found by name,
' so the grid's columns must already exist before this is called.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports CCMService
Imports CCMService.Common
Imports System.Security

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Handles one column per call; a caller that wants several columns set up calls this once per
    ''' key.
    ''' </summary>
    Private Sub SetRepositoryFormatting(funFormat As String)
        ' Handed to every GetDataTable call below as the place for error text.
        Dim d_StrError As String = String.Empty
        Dim strQry As String = String.Empty
        Dim dt As New DataTable

        ' Emptied so that each lookup case's += appends onto a blank string and not onto an
        ' earlier query.
        strQry = ""

        ' Only the first Case whose text matches funFormat runs; a key that matches none leaves
        ' every editor and column untouched.
        Select Case funFormat
            Case StringTable.GetText(2346345)

                ' Check-box pattern shared by all nine check-box cases: no automatic height, a
                ' null cell is drawn unchecked, and the text from 2193 is stored when ticked.
                repolensdlHOLDERCORRFLAG.AutoHeight = False
                repolensdlHOLDERCORRFLAG.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                ' ValueGrayed and ValueUnchecked get the same 2134 text, so an indeterminate state
                ' and an unchecked state write the same value into the cell.
                repolensdlHOLDERCORRFLAG.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDERCORRFLAG.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDERCORRFLAG.ValueUnchecked = StringTable.GetText(2134)
                ' Name differs per editor, so each repository item can be told apart at run time.
                repolensdlHOLDERCORRFLAG.Name = StringTable.GetText(2346370)

                ' From here on the grid edits this column through the check box above and not its
                ' default editor.
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1504388)).ColumnEdit = repolensdlHOLDERCORRFLAG

            Case StringTable.GetText(2346419)

                ' Same check-box setup as the case above, bound to a different column.
                repolensdlHOLDERPERMFLAG.AutoHeight = False
                repolensdlHOLDERPERMFLAG.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                repolensdlHOLDERPERMFLAG.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDERPERMFLAG.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDERPERMFLAG.ValueUnchecked = StringTable.GetText(2134)
                repolensdlHOLDERPERMFLAG.Name = StringTable.GetText(2346444)

                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2249246)).ColumnEdit = repolensdlHOLDERPERMFLAG

            Case StringTable.GetText(2346493)
                ' Text-box pattern: typed letters are converted to upper case as they are entered.
                repolensdlHOLDERname.CharacterCasing = CharacterCasing.Upper
                ' Caps entry at 135 characters; typing a 136th character is refused by the editor.
                repolensdlHOLDERname.MaxLength = 135
                ' Tag values are shared across editors: PAN, the three address lines, city and PIN
                ' use 1446697; MAPIN and father/husband use 1527682; mobile and
                ' authorised-signatory count use 1515394; both e-mail editors use 1533463.
                repolensdlHOLDERname.Tag = StringTable.GetText(2246774)
                repolensdlHOLDERname.Name = StringTable.GetText(2346510)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2346551)).ColumnEdit = repolensdlHOLDERname

            Case StringTable.GetText(2346574)
                repolensdlHOLDERPAN.CharacterCasing = CharacterCasing.Upper
                ' At most 10 characters; for example, a paste of 12 characters is cut to the first
                ' 10.
                repolensdlHOLDERPAN.MaxLength = 10
                repolensdlHOLDERPAN.Tag = StringTable.GetText(1446697)
                repolensdlHOLDERPAN.Name = StringTable.GetText(2346589)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2247411)).ColumnEdit = repolensdlHOLDERPAN

            Case StringTable.GetText(2346628)
                repolensdlHOLDERMAPIN.CharacterCasing = CharacterCasing.Upper
                ' At most 9 characters.
                repolensdlHOLDERMAPIN.MaxLength = 9
                repolensdlHOLDERMAPIN.Tag = StringTable.GetText(1527682)
                repolensdlHOLDERMAPIN.Name = StringTable.GetText(2346647)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2346690)).ColumnEdit = repolensdlHOLDERMAPIN

            ' First of the four lookup cases; all four follow the same build, encrypt, fetch and
            ' bind steps.
            Case StringTable.GetText(2346701)
                '++++++ DISPLAY NSDL HOLDER PROOF PAN FLAG IN LOOKUP EDIT ++++++++++++++++++++
                strQry += StringTable.GetText(2346724)
                ' The test is case-insensitive under Option Compare Text. When it matches, the
                ' query is salted, logged, encrypted and logged again, in that order.
                If GlobalSettings.CryptoStatus = StringTable.GetText(38015) Then
                    ' A new Rnd() value (0 up to but not including 1) is kept in the shared
                    ' GlobalSettings.FNVS and appended, so the same base query gives different
                    ' text on each call.
                    GlobalSettings.FNVS = Rnd()
                    strQry += StringTable.GetText(38018) + GlobalSettings.FNVS
                    Logger.WriteLog(CCMService.Common.LogCategory.query, StringTable.GetText(38023) + strQry)
                    ' The salt is appended before encryption, so it ends up inside the encrypted
                    ' text; the log line above records the text before encryption.
                    strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, StringTable.GetText(1253026))
                    Logger.WriteLog(CCMService.Common.LogCategory.query, StringTable.GetText(38089) + strQry)
                End If

                ' Only the first entry of GlobalSettings.ServerList is used, and the user
                ' connection value fills both credential parameters; CryptoStatus is passed
                ' alongside the query.
                dt = DataHelper.GetDataTable(strQry, GlobalSettings.ConnectionUser, GlobalSettings.ConnectionUser, GlobalSettings.ServerList(0), d_StrError, GlobalSettings.CryptoStatus)

                ' With no table or zero rows, the editor is not rebound and the column keeps
                ' whatever editor it had before.
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then


                        With repolensdlHOLDERPANFLAG
                            ' Clearing DataSource first makes a repeated call drop the old list
                            ' before binding the new view.
                            .DataSource = Nothing
                            .DataSource = dt.DefaultView
                            ' The DisplayMember field is what the user sees in the list; the
                            ' ValueMember field is what gets written into the grid cell.
                            .DisplayMember = StringTable.GetText(2346900)
                            .ValueMember = StringTable.GetText(2346939)
                            .AutoHeight = False
                            ' The list opens as soon as the user starts typing, and Space closes
                            ' it.
                            .ImmediatePopup = True
                            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            ' With the text box hidden, a value can only be picked from the list,
                            ' not typed in freely.
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            ' A null cell shows as blank.
                            .NullText = ""
                        End With
                        ' The column gets the lookup only when rows came back.
                        loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2346970)).ColumnEdit = repolensdlHOLDERPANFLAG
                    End If
                    ' Runs whether or not rows came back. Dispose on a DataTable does not clear
                    ' its rows, so the DefaultView bound above still has data.
                    dt.Dispose()
                End If


            ' Same lookup steps as the case above, with its own query text, fields and editor.
            Case StringTable.GetText(2346987)
                '++++++ DISPLAY NSDL HOLDER ISDCODE FLAG IN LOOKUP EDIT ++++++++++++++++++++
                strQry += StringTable.GetText(2347002)
                If GlobalSettings.CryptoStatus = StringTable.GetText(38015) Then
                    GlobalSettings.FNVS = Rnd()
                    strQry += StringTable.GetText(38018) + GlobalSettings.FNVS
                    Logger.WriteLog(CCMService.Common.LogCategory.query, StringTable.GetText(38023) + strQry)
                    strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, StringTable.GetText(1253026))
                    Logger.WriteLog(CCMService.Common.LogCategory.query, StringTable.GetText(38089) + strQry)
                End If

                ' Same first-server fetch as in the other lookup cases.
                dt = DataHelper.GetDataTable(strQry, GlobalSettings.ConnectionUser, GlobalSettings.ConnectionUser, GlobalSettings.ServerList(0), d_StrError, GlobalSettings.CryptoStatus)

                ' Empty or missing results leave repolensdlHOLDERISDCode unbound and the column
                ' unchanged.
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        With repolensdlHOLDERISDCode
                            .DataSource = Nothing
                            .DataSource = dt.DefaultView
                            .DisplayMember = StringTable.GetText(2347156)
                            .ValueMember = StringTable.GetText(2006219)
                            .AutoHeight = False
                            .ImmediatePopup = True
                            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                        End With
                        ' The ISD code column edits through this drop-down once rows exist.
                        loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2347187)).ColumnEdit = repolensdlHOLDERISDCode
                    End If
                    ' Released whenever a table was returned, even an empty one.
                    dt.Dispose()
                End If


            Case StringTable.GetText(2347204)
                repolensdlHOLDERMOBILE.CharacterCasing = CharacterCasing.Upper
                ' Allows up to 17 characters; upper-casing changes only letters, so digits pass
                ' through unchanged.
                repolensdlHOLDERMOBILE.MaxLength = 17
                repolensdlHOLDERMOBILE.Tag = StringTable.GetText(1515394)
                repolensdlHOLDERMOBILE.Name = StringTable.GetText(2347225)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1241948)).ColumnEdit = repolensdlHOLDERMOBILE

            Case StringTable.GetText(2347270)
                ' E-mail text is forced to lower case, unlike the other text boxes, with a
                ' 50-character cap.
                repolensdlHOLDEREMAIL.CharacterCasing = CharacterCasing.Lower
                repolensdlHOLDEREMAIL.MaxLength = 50
                repolensdlHOLDEREMAIL.Tag = StringTable.GetText(1533463)
                repolensdlHOLDEREMAIL.Name = StringTable.GetText(2347289)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1377006)).ColumnEdit = repolensdlHOLDEREMAIL

            ' Uses the same 50-character cap as the e-mail box, but upper case.
            Case StringTable.GetText(2347332)
                repolensdlHOLDERFATHERHUSBAND.CharacterCasing = CharacterCasing.Upper
                repolensdlHOLDERFATHERHUSBAND.MaxLength = 50
                repolensdlHOLDERFATHERHUSBAND.Tag = StringTable.GetText(1527682)
                repolensdlHOLDERFATHERHUSBAND.Name = StringTable.GetText(2347367)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2249511)).ColumnEdit = repolensdlHOLDERFATHERHUSBAND

            Case StringTable.GetText(2347426)
                repolensdlHOLDERNOOFAUTHSIGN.CharacterCasing = CharacterCasing.Upper
                ' Two characters at most, so for example "12" fits and a third character is
                ' refused.
                repolensdlHOLDERNOOFAUTHSIGN.MaxLength = 2
                repolensdlHOLDERNOOFAUTHSIGN.Tag = StringTable.GetText(1515394)
                repolensdlHOLDERNOOFAUTHSIGN.Name = StringTable.GetText(2347459)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2347516)).ColumnEdit = repolensdlHOLDERNOOFAUTHSIGN

            ' Check-box pattern again, with the same stored values as the other check boxes.
            Case StringTable.GetText(2347547)

                repolensdlHOLDERAUTHORIZATION.AutoHeight = False
                repolensdlHOLDERAUTHORIZATION.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                repolensdlHOLDERAUTHORIZATION.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDERAUTHORIZATION.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDERAUTHORIZATION.ValueUnchecked = StringTable.GetText(2134)
                repolensdlHOLDERAUTHORIZATION.Name = StringTable.GetText(2347582)

                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2347641)).ColumnEdit = repolensdlHOLDERAUTHORIZATION

            Case StringTable.GetText(2347668)

                repolensdlHOLDERSMS.AutoHeight = False
                repolensdlHOLDERSMS.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                repolensdlHOLDERSMS.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDERSMS.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDERSMS.ValueUnchecked = StringTable.GetText(2134)
                repolensdlHOLDERSMS.Name = StringTable.GetText(2347683)

                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1260487)).ColumnEdit = repolensdlHOLDERSMS

            ' The three address-line editors differ only in the column they are bound to; each
            ' takes 45 upper-cased characters.
            Case StringTable.GetText(2347722)
                repolensdlHOLDERADD1.CharacterCasing = CharacterCasing.Upper
                repolensdlHOLDERADD1.MaxLength = 45
                repolensdlHOLDERADD1.Tag = StringTable.GetText(1446697)
                repolensdlHOLDERADD1.Name = StringTable.GetText(2347739)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1507153)).ColumnEdit = repolensdlHOLDERADD1
            Case StringTable.GetText(2347780)
                repolensdlHOLDERADD2.CharacterCasing = CharacterCasing.Upper
                repolensdlHOLDERADD2.MaxLength = 45
                repolensdlHOLDERADD2.Tag = StringTable.GetText(1446697)
                repolensdlHOLDERADD2.Name = StringTable.GetText(2347797)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1507211)).ColumnEdit = repolensdlHOLDERADD2
            Case StringTable.GetText(2347838)
                repolensdlHOLDERADD3.CharacterCasing = CharacterCasing.Upper
                repolensdlHOLDERADD3.MaxLength = 45
                repolensdlHOLDERADD3.Tag = StringTable.GetText(1446697)
                repolensdlHOLDERADD3.Name = StringTable.GetText(2347855)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1506664)).ColumnEdit = repolensdlHOLDERADD3
            Case StringTable.GetText(2347896)
                repolensdlHOLDERCITY.CharacterCasing = CharacterCasing.Upper
                ' City is capped at 36 characters.
                repolensdlHOLDERCITY.MaxLength = 36
                repolensdlHOLDERCITY.Tag = StringTable.GetText(1446697)
                repolensdlHOLDERCITY.Name = StringTable.GetText(2347913)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1376237)).ColumnEdit = repolensdlHOLDERCITY

            Case StringTable.GetText(2347954)
                repolensdlHOLDERPIN.CharacterCasing = CharacterCasing.Upper
                ' At most 6 characters.
                repolensdlHOLDERPIN.MaxLength = 6
                repolensdlHOLDERPIN.Tag = StringTable.GetText(1446697)
                repolensdlHOLDERPIN.Name = StringTable.GetText(2347969)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1376813)).ColumnEdit = repolensdlHOLDERPIN
            ' Date editor: display, edit and mask all use the one 1540349 format string.
            Case StringTable.GetText(2348008)

                repolensdlHOLDERDOB.CharacterCasing = CharacterCasing.Upper

                ' With the same format for display and editing, a date looks the same whether or
                ' not the cell is being edited.
                repolensdlHOLDERDOB.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                repolensdlHOLDERDOB.DisplayFormat.FormatString = StringTable.GetText(1540349)

                repolensdlHOLDERDOB.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                repolensdlHOLDERDOB.EditFormat.FormatString = StringTable.GetText(1540349)

                ' The mask uses that same string, so what the user types is checked against the
                ' format that is displayed.
                repolensdlHOLDERDOB.EditMask = StringTable.GetText(1540349)
                repolensdlHOLDERDOB.Name = StringTable.GetText(2348023)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(1248325)).ColumnEdit = repolensdlHOLDERDOB

            ' Lookup case whose query is built from two string-table pieces joined in order.
            Case StringTable.GetText(2348062)

                '++++++ DISPLAY NSDL HOLDER NAMECHGRSN FLAG IN LOOKUP EDIT ++++++++++++++++++++
                strQry += StringTable.GetText(2348103)

                ' Appended after the first piece; the salt, if any, goes after both.
                strQry += StringTable.GetText(2348379)
                If GlobalSettings.CryptoStatus = StringTable.GetText(38015) Then
                    GlobalSettings.FNVS = Rnd()
                    strQry += StringTable.GetText(38018) + GlobalSettings.FNVS
                    Logger.WriteLog(CCMService.Common.LogCategory.query, StringTable.GetText(38023) + strQry)
                    strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, StringTable.GetText(1253026))
                    Logger.WriteLog(CCMService.Common.LogCategory.query, StringTable.GetText(38089) + strQry)
                End If
                ' Fetch as in the other lookups; an encrypted query carries a fresh FNVS value.
                dt = DataHelper.GetDataTable(strQry, GlobalSettings.ConnectionUser, GlobalSettings.ConnectionUser, GlobalSettings.ServerList(0), d_StrError, GlobalSettings.CryptoStatus)

                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        With repolensdlHOLDERNAMECHGRSN
                            .DataSource = Nothing
                            .DataSource = dt.DefaultView
                            .DisplayMember = StringTable.GetText(2348529)
                            .ValueMember = StringTable.GetText(2348552)
                            .AutoHeight = False
                            .ImmediatePopup = True
                            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                        End With
                        loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2348587)).ColumnEdit = repolensdlHOLDERNAMECHGRSN
                    End If
                    dt.Dispose()
                End If

            ' Check-box pattern, bound to its own column.
            Case StringTable.GetText(2348624)

                repolensdlHOLDERSANNUALRPT.AutoHeight = False
                repolensdlHOLDERSANNUALRPT.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                repolensdlHOLDERSANNUALRPT.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDERSANNUALRPT.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDERSANNUALRPT.ValueUnchecked = StringTable.GetText(2134)
                repolensdlHOLDERSANNUALRPT.Name = StringTable.GetText(2348665)

                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2348718)).ColumnEdit = repolensdlHOLDERSANNUALRPT

            ' Check-box pattern, bound to its own column.
            Case StringTable.GetText(2348761)

                repolensdlHOLDERMOBILEFAMILY.AutoHeight = False
                repolensdlHOLDERMOBILEFAMILY.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                repolensdlHOLDERMOBILEFAMILY.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDERMOBILEFAMILY.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDERMOBILEFAMILY.ValueUnchecked = StringTable.GetText(2134)
                repolensdlHOLDERMOBILEFAMILY.Name = StringTable.GetText(2348794)

                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2348851)).ColumnEdit = repolensdlHOLDERMOBILEFAMILY

            Case StringTable.GetText(2348902)

                repolensdlHOLDEREMAILFAMILY.AutoHeight = False
                repolensdlHOLDEREMAILFAMILY.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                repolensdlHOLDEREMAILFAMILY.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDEREMAILFAMILY.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDEREMAILFAMILY.ValueUnchecked = StringTable.GetText(2134)
                repolensdlHOLDEREMAILFAMILY.Name = StringTable.GetText(2348933)

                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2348988)).ColumnEdit = repolensdlHOLDEREMAILFAMILY

            ' Check-box pattern, bound to its own column.
            Case StringTable.GetText(2349029)

                repolensdlHOLDERAADHARUIDAI.AutoHeight = False
                repolensdlHOLDERAADHARUIDAI.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                repolensdlHOLDERAADHARUIDAI.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDERAADHARUIDAI.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDERAADHARUIDAI.ValueUnchecked = StringTable.GetText(2134)
                repolensdlHOLDERAADHARUIDAI.Name = StringTable.GetText(2349068)

                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2349123)).ColumnEdit = repolensdlHOLDERAADHARUIDAI

            Case StringTable.GetText(2349178)

                repolensdlHOLDERNMGUAR1STHLD.AutoHeight = False
                repolensdlHOLDERNMGUAR1STHLD.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                repolensdlHOLDERNMGUAR1STHLD.ValueChecked = StringTable.GetText(2193)
                repolensdlHOLDERNMGUAR1STHLD.ValueGrayed = StringTable.GetText(2134)
                repolensdlHOLDERNMGUAR1STHLD.ValueUnchecked = StringTable.GetText(2134)
                repolensdlHOLDERNMGUAR1STHLD.Name = StringTable.GetText(2349227)

                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2349284)).ColumnEdit = repolensdlHOLDERNMGUAR1STHLD

            ' Second e-mail editor: lower-cased, 50 characters, same Tag as the first.
            Case StringTable.GetText(2349339)
                repolensdlHOLDEROTHEREMAIL.CharacterCasing = CharacterCasing.Lower
                repolensdlHOLDEROTHEREMAIL.MaxLength = 50
                repolensdlHOLDEROTHEREMAIL.Tag = StringTable.GetText(1533463)
                repolensdlHOLDEROTHEREMAIL.Name = StringTable.GetText(2349376)
                loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2349429)).ColumnEdit = repolensdlHOLDEROTHEREMAIL

            ' Last lookup case; same steps as the other three.
            Case StringTable.GetText(2349460)

                '++++++ DISPLAY NSDL HOLDER REASONFORUID FLAG IN LOOKUP EDIT ++++++++++++++++++++
                strQry += StringTable.GetText(2349517)
                If GlobalSettings.CryptoStatus = StringTable.GetText(38015) Then
                    GlobalSettings.FNVS = Rnd()
                    strQry += StringTable.GetText(38018) + GlobalSettings.FNVS
                    Logger.WriteLog(CCMService.Common.LogCategory.query, StringTable.GetText(38023) + strQry)
                    strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, StringTable.GetText(1253026))
                    Logger.WriteLog(CCMService.Common.LogCategory.query, StringTable.GetText(38089) + strQry)
                End If

                ' The returned table is bound below only if it has at least one row.
                dt = DataHelper.GetDataTable(strQry, GlobalSettings.ConnectionUser, GlobalSettings.ConnectionUser, GlobalSettings.ServerList(0), d_StrError, GlobalSettings.CryptoStatus)

                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then


                        With repolensdlHOLDEERREASONFORUID
                            .DataSource = Nothing
                            .DataSource = dt.DefaultView
                            ' Display field text differs from the value field, so the cell stores
                            ' the value field's text, not the shown text.
                            .DisplayMember = StringTable.GetText(14610)
                            .ValueMember = StringTable.GetText(2349783)
                            .AutoHeight = False
                            .ImmediatePopup = True
                            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                        End With
                        ' The editor name is used exactly as declared for this column.
                        loUsrNSDLDetails.grvwnsdlholderdt.Columns(StringTable.GetText(2349842)).ColumnEdit = repolensdlHOLDEERREASONFORUID
                    End If
                    ' Disposed after binding, as in the other lookup cases.
                    dt.Dispose()
                End If

        End Select
    End Sub

End Class
