' Sets up the grids of one tab of the client master form per call, chosen by matching the tab key
' passed to FillTabGrids against msgCode strings. Option Compare Text makes those Select Case
' matches, and the String comparison in the income-year loop, case-insensitive text comparisons.
' Most cases only set captions, widths, alignment, edit rights and shared repository editors on
' grid views owned by the loUsrLDDetails, loUsrGenInfo and loUsrMultiFirm controls. Four cases
' also build a SQL statement from msgCode fragments. When psAllExchOthDep is 1 they tag and
' encrypt it, then load it with GetDataTable and bind the result's DefaultView. Any exception ends
' the current case and is handed to LogError.
Option Compare Text

Imports CCMService.Common
Imports DevExpress

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Takes a tab key and prepares that tab's grid. The columns addressed by position or field
    ''' name must already exist in the target view, because a missing one throws and the shared
    ''' Catch skips the rest of that tab's setup. A key that matches no case does nothing, and the
    ''' method never reports failure to its caller.
    ''' </summary>
    Friend Sub FillTabGrids(ByVal lcTab As String)
        ' Starts empty on each call and is filled by appending fragments in the cases that query
        ' the database.
        Dim lcSQL As String = ""
        ' Passed to every GetDataTable call; nothing in this method reads it afterwards.
        Dim lcerrormsg As String = ""
        ' Holds each loaded table only until its DefaultView is bound; the loading cases dispose
        ' it right after binding.
        Dim dtClientDtl As DataTable = Nothing

        ' One Try spans every case, so an exception anywhere ends the whole call rather than just
        ' one column setting.
        Try
            ' Case expressions are evaluated in order until one equals lcTab under text
            ' comparison. Only that case runs; a later case with the same key would never be
            ' reached.
            Select Case lcTab
                Case msgCode(1388481) ' Debarred Entity
                    ' Columns 0 to 9 are addressed by position, so this grid must have at least
                    ' ten columns. Every one is made read-only, so this tab only displays data.
                    With loUsrLDDetails.grVwDebarredEntity
                        .Columns(0).Caption = msgCode(1546376) ' Check
                        .Columns(0).Width = 35
                        .Columns(0).OptionsColumn.AllowEdit = False
                        ' Assigning FieldName rebinds the column to the named data field. Captions
                        ' set here therefore follow column position, not the fields the columns
                        ' were bound to before.
                        .Columns(0).FieldName = msgCode(1400810)

                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near

                        .Columns(1).Caption = msgCode(2165002) 'Party Name
                        .Columns(1).FieldName = msgCode(1444858)
                        ' ColumnAutoWidth is switched on at the end of this block, so these small
                        ' widths act as relative shares of the grid width rather than fixed pixel
                        ' sizes.
                        .Columns(1).Width = 8
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(2).Caption = msgCode(2165023) 'Debarred Segment
                        .Columns(2).FieldName = msgCode(1444921)
                        .Columns(2).Width = 8
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).OptionsColumn.AllowEdit = False
                        .Columns(3).Caption = msgCode(2165044) 'Effective Date
                        .Columns(3).FieldName = msgCode(1444984)
                        .Columns(3).Width = 8
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(3).OptionsColumn.AllowEdit = False
                        .Columns(4).Caption = msgCode(1376237) 'Deletion Reason
                        .Columns(4).FieldName = msgCode(1445030)
                        .Columns(4).Width = 8
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .Columns(5).Caption = msgCode(1445068) 'PAN
                        .Columns(5).FieldName = msgCode(1546575)
                        .Columns(5).Width = 8
                        .Columns(5).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(5).OptionsColumn.AllowEdit = False
                        .Columns(6).Caption = msgCode(2165065) 'Exchange Name
                        .Columns(6).FieldName = msgCode(1546626)
                        .Columns(6).Width = 8
                        .Columns(6).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(6).OptionsColumn.AllowEdit = False
                        .Columns(7).Caption = msgCode(2165078) 'Branch
                        .Columns(7).FieldName = msgCode(1546677)
                        .Columns(7).Width = 8
                        .Columns(7).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(7).OptionsColumn.AllowEdit = False
                        .Columns(8).Caption = msgCode(1546719) 'Branch ID
                        .Columns(8).FieldName = msgCode(1546740)
                        .Columns(8).Width = 8
                        .Columns(8).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(8).OptionsColumn.AllowEdit = False
                        .Columns(9).Caption = msgCode(1546790) 'Sub-Broker ID
                        .Columns(9).FieldName = msgCode(1546807)
                        .Columns(9).Width = 8
                        .Columns(9).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(9).OptionsColumn.AllowEdit = False
                        ' Auto width fits all ten columns into the visible grid width. The filter
                        ' row adds an entry cell above each column for narrowing rows.
                        .OptionsView.ColumnAutoWidth = True
                        .OptionsView.ShowAutoFilterRow = True
                    End With

                Case msgCode(1388502) ' Dp Account Open
                    ' Columns here are found by field name and only receive repository editors.
                    ' Many share reptxtLastName, so a change to that one editor's settings affects
                    ' all of these columns and every other tab that uses it.
                    With loUsrLDDetails.grVwdpdetails
                        .Columns(msgCode(1542531)).ColumnEdit = Me.Repodpdetaillar
                        .Columns(msgCode(1542594)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1538801)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1127259)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1530215)).ColumnEdit = Me.reptxtDate
                        .Columns(msgCode(1542747)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1130443)).ColumnEdit = Me.reptxtbox
                        .Columns(msgCode(1539531)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1543042)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1543178)).ColumnEdit = Me.reptxtnumeric
                        ' The format string is applied to the displayed value of this numeric
                        ' column; the numeric editor assigned just above handles input.
                        .Columns(msgCode(1543178)).DisplayFormat.FormatString = msgCode(1238486)
                        .Columns(msgCode(1543435)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1543500)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1543575)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1543644)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1543707)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1543796)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1543862)).ColumnEdit = Me.reptxtLastName
                        ' Best-fit first sizes columns to their current contents. Turning auto
                        ' width off afterwards keeps those widths, so the grid scrolls sideways
                        ' instead of squeezing columns.
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = False
                    End With
                    FitColumnWidth(loUsrLDDetails.grVwdpdetails)
                    ' The query runs only while the grid has no rows. Calling this again for the
                    ' same tab keeps the rows already loaded and any edits made in them.
                    If loUsrLDDetails.grVwdpdetails.RowCount = 0 Then

                        ' The data source is cleared before loading. If the load fails below, the
                        ' grid is left unbound.
                        loUsrLDDetails.grConDpDetails.DataSource = Nothing
                        lcSQL = String.Empty
                        ' The statement is the plain concatenation of these fragments in this
                        ' order, so inserting or reordering a fragment changes the SQL text
                        ' itself.
                        lcSQL &= msgCode(2165091)
                        lcSQL &= msgCode(2165231)
                        lcSQL &= msgCode(2165375)
                        lcSQL &= msgCode(2165537)
                        lcSQL &= msgCode(2165691)
                        lcSQL &= msgCode(2165839)
                        lcSQL &= msgCode(2165999)
                        lcSQL &= msgCode(2166135)
                        lcSQL &= msgCode(1997563)

                        ' When psAllExchOthDep is 1, a random tag is appended after another
                        ' fragment and the statement is written to the information log. It is then
                        ' encrypted with EncryptSql, and the same flag is passed on to
                        ' GetDataTable.
                        If psAllExchOthDep = 1 Then
                            ' Rnd returns a Single from 0 up to but not including 1, converted to
                            ' text here. Each call yields a new value, so two otherwise identical
                            ' statements differ.
                            sMessageTxt = Rnd()

                            lcSQL += msgCode(38018) & sMessageTxt
                            Logger.WriteLog(LogCategory.Information, msgCode(38023) + lcSQL)
                            ' Encryption is the last step, so the appended tag is part of the
                            ' encrypted text that GetDataTable receives.
                            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, msgCode(38056))
                        End If

                        ' Connection details come from the global settings gsDataSource,
                        ' gsDataUser and the first entry of gblPMSCon.
                        dtClientDtl = GetDataTable(lcSQL, gsDataSource, gsDataUser, gblPMSCon(0), lcerrormsg, psAllExchOthDep)
                        ' If GetDataTable returns Nothing, this line throws. The Catch then logs
                        ' it and the grid stays unbound from the clearing above.
                        loUsrLDDetails.grConDpDetails.DataSource = dtClientDtl.DefaultView
                        ' Dispose is called only after the DefaultView has been handed to the
                        ' grid, so the binding is already in place.
                        dtClientDtl.Dispose()
                    End If
                Case msgCode(1388525) ' adhar_details
                    ' This tab configures a grid on loUsrGenInfo rather than loUsrLDDetails. Only
                    ' column 0 is editable, through reptxtbox, and columns 3 to 5 are hidden but
                    ' remain in the view.
                    With loUsrGenInfo.grVwDummy
                        .Columns(0).Caption = msgCode(1374254) 'Aadhar Number
                        .Columns(0).Width = 30
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(0).OptionsColumn.AllowEdit = True
                        .Columns(0).ColumnEdit = Me.reptxtbox
                        .Columns(1).Caption = msgCode(1374288) 'name as per Aadhar
                        .Columns(1).Width = 50
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(2).Caption = msgCode(1374365) 'Address as per Aadhar
                        .Columns(2).Width = 60
                        .Columns(2).OptionsColumn.AllowEdit = False
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(3).Caption = msgCode(2166250) 'CID
                        .Columns(3).Width = 10
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(3).Visible = False
                        .Columns(4).Caption = msgCode(1374529) 'verified
                        .Columns(4).Width = 10
                        .Columns(4).Visible = False
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(5).Caption = msgCode(2166257) 'Member Code
                        .Columns(5).Width = 10
                        .Columns(5).Visible = False
                        .Columns(5).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        ' Best-fit runs before auto width is switched on. The content-based widths
                        ' become the starting proportions that auto width then scales to the grid
                        ' width.
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        .OptionsView.ShowAutoFilterRow = True
                    End With
                Case msgCode(1388536) ' Ex. Settings
                    ' Columns 0 to 16 are addressed by position and later ones by field name. Only
                    ' column 0 is made read-only; the rest receive editors, mostly the shared
                    ' reptxtLastName.
                    With loUsrLDDetails.grVwldexchsettings
                        .Columns(0).Caption = msgCode(1438552) 'Exhanges
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).Width = 8
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).Caption = msgCode(1544153) 'Essentials
                        .Columns(1).Width = 8
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).ColumnEdit = Me.reptxtLastName
                        .Columns(2).Caption = msgCode(1544226) 'PAN
                        .Columns(2).Width = 8
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).ColumnEdit = Me.reptxtLastName
                        .Columns(3).Caption = msgCode(1544299) 'Level 1
                        .Columns(3).Width = 8
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(3).ColumnEdit = Me.reptxtLastName
                        .Columns(4).Caption = msgCode(1544372) 'Level 2
                        .Columns(4).Width = 8
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).ColumnEdit = Me.reptxtLastName
                        .Columns(5).Caption = msgCode(1544441) 'Level 3
                        .Columns(5).Width = 8
                        .Columns(5).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(5).ColumnEdit = Me.reptxtLastName
                        .Columns(6).Caption = msgCode(1544524) 'Level 4
                        .Columns(6).Width = 8
                        .Columns(6).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(6).ColumnEdit = Me.reptxtLastName
                        .Columns(7).Caption = msgCode(1544595) 'Level 5
                        .Columns(7).Width = 8
                        .Columns(7).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(7).ColumnEdit = Me.reptxtLastName
                        .Columns(8).Caption = msgCode(1544670) 'Service Tax
                        .Columns(8).Width = 8
                        .Columns(8).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(8).ColumnEdit = Me.reptxtServiceTax
                        .Columns(9).Caption = msgCode(1544757) 'Account No
                        .Columns(9).Width = 8
                        .Columns(9).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(9).ColumnEdit = Me.reptxtLastName
                        .Columns(10).Caption = msgCode(1544820) ' Payment Bank Account
                        .Columns(10).Width = 8
                        .Columns(10).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(10).ColumnEdit = Me.reptxtLastName
                        .Columns(11).Caption = msgCode(1544877) 'Payment Bank Name
                        .Columns(11).Width = 8
                        .Columns(11).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(11).ColumnEdit = Me.reptxtLastName
                        .Columns(12).Caption = msgCode(1544940) 'Payment Bank Branch
                        .Columns(12).Width = 8
                        .Columns(12).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(12).ColumnEdit = Me.reptxtLastName
                        .Columns(13).Caption = msgCode(1545019) 'Payment Bank IFSC
                        .Columns(13).Width = 8
                        .Columns(13).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(13).ColumnEdit = Me.reptxtLastName
                        .Columns(14).Caption = msgCode(1545092) 'Payment MICR
                        .Columns(14).Width = 8
                        .Columns(14).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(14).ColumnEdit = Me.reptxtLastName
                        ' Columns 15 and 16 get no caption here and keep whatever caption the view
                        ' already has. Column 16's width of 30 gives it about four times the share
                        ' of the width-8 columns under auto width.
                        .Columns(15).Width = 8
                        .Columns(15).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(15).ColumnEdit = Me.reptxtLastName
                        .Columns(16).Width = 30
                        .Columns(msgCode(1545502)).Caption = msgCode(1545481) 'Margin Share
                        .Columns(msgCode(1545502)).Width = 8
                        .Columns(msgCode(1545502)).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(msgCode(1545502)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1545587)).Caption = msgCode(1545568) 'Strategy Id
                        .Columns(msgCode(1545587)).Width = 8
                        .Columns(msgCode(1545587)).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(msgCode(1545587)).ColumnEdit = Me.reptxtLastName
                        ' This column gets caption, width and alignment but no editor in the
                        ' block; the combo box built after the block becomes its editor.
                        .Columns(msgCode(1545678)).Caption = msgCode(1545647) 'Settlement Mode
                        .Columns(msgCode(1545678)).Width = 8
                        .Columns(msgCode(1545678)).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(msgCode(1545767)).Width = 8
                        .Columns(msgCode(1545767)).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(msgCode(1545767)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1545837)).Width = 8
                        .Columns(msgCode(1545837)).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(msgCode(1545837)).ColumnEdit = Me.reptxtActive
                        .Columns(msgCode(1545934)).Width = 8
                        .Columns(msgCode(1545934)).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(msgCode(1545934)).ColumnEdit = Me.reptxtBillCondition
                        .Columns(msgCode(1546015)).Width = 8
                        .Columns(msgCode(1546015)).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(msgCode(1546015)).ColumnEdit = Me.reptxtLastName
                        .OptionsView.ColumnAutoWidth = True
                    End With
                    ' A new combo box repository item is created on every call for this tab and
                    ' replaces the column's editor. Its list therefore always holds exactly the
                    ' four entries added below, never duplicates from earlier calls.
                    Dim repEssentials As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
                    ' Items.Add returns the position of the new entry. The order of these four
                    ' calls sets both the indexes 0 to 3 and the order shown in the drop-down.
                    Dim indexS As Integer = repEssentials.Items.Add(msgCode(1130612)) ' Index 0
                    Dim indexA As Integer = repEssentials.Items.Add(msgCode(1130607)) ' Index 1
                    Dim indexI As Integer = repEssentials.Items.Add(msgCode(1143016)) ' Index 2
                    Dim indexB As Integer = repEssentials.Items.Add(msgCode(68893)) ' Index 3
                    ' Assigning the editor after the With block overrides any editor the column
                    ' had, so it must stay after the block's settings.
                    loUsrLDDetails.grVwldexchsettings.Columns(msgCode(1545678)).ColumnEdit = repEssentials ' bind
                Case msgCode(1388557) ' firm_details
                    ' Column 0 uses the same caption code as the first column of the Aadhar grid
                    ' and the shared reptxtbox editor. Column 1 is read-only, and column 2 is only
                    ' forced visible.
                    With loUsrLDDetails.grVwfirmdetails
                        .Columns(0).Caption = msgCode(1374254)
                        .Columns(0).Width = 80
                        .Columns(0).ColumnEdit = Me.reptxtbox
                        .Columns(1).Caption = msgCode(1547026) 'party name
                        .Columns(1).Width = 250
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).Caption = msgCode(1439100) 'master of
                        .Columns(2).Width = 180
                        .Columns(2).Visible = True

                    End With
                Case msgCode(1388570) 'bank_details
                    ' Bank columns are found by field name. The IFSC column takes its editor from
                    ' loUsrLDDetails itself, while the rest use repository items held by the form.
                    With loUsrLDDetails.grVwldbankdetails

                        .Columns(msgCode(1437779)).ColumnEdit = Me.reptxtbankid
                        .Columns(msgCode(1538594)).ColumnEdit = Me.reptxtmaxfiveAP
                        .Columns(msgCode(1539086)).ColumnEdit = Me.reptxtDate
                        .Columns(msgCode(1130443)).ColumnEdit = Me.reptxtbox
                        .Columns(msgCode(1539442)).ColumnEdit = Me.reptxtBankName
                        .Columns(msgCode(1539706)).ColumnEdit = Me.reptxtaccno  'Account no
                        .Columns(msgCode(1538955)).ColumnEdit = loUsrLDDetails.reptxtIFSCCode  'IFSC Code
                        .Columns(msgCode(1539862)).ColumnEdit = Me.reptxtLastName
                        .Columns(msgCode(1539925)).ColumnEdit = Me.Repoldbankaccother
                        .OptionsView.ColumnAutoWidth = True

                        ' The multi-firm bank grid's column with the same field name gets the same
                        ' reptxtbox item. Both grids thus share one editor instance and its
                        ' settings.
                        loUsrMultiFirm.grVwMFBankDetails.Columns(msgCode(1130443)).ColumnEdit = Me.reptxtbox

                        ' This is the same view as the With block. Best-fit runs here on the
                        ' current rows and again after a load below.
                        loUsrLDDetails.grVwldbankdetails.BestFitColumns()
                        ' As on the DP tab, the query runs only when the bank grid has no rows, so
                        ' reopening the tab does not reload it.
                        If .RowCount = 0 Then
                            dtClientDtl = Nothing
                            lcSQL = String.Empty
                            lcSQL = msgCode(2166276)
                            lcSQL &= msgCode(2166414)
                            lcSQL &= msgCode(2166550)
                            lcSQL &= msgCode(2166682)
                            lcSQL &= msgCode(2166793)
                            ' System parameter 16 selects which pair of fragments forms the middle
                            ' of the statement. Any value other than msgCode(985802) takes the
                            ' second pair.
                            If gaSysParams(16) = msgCode(985802) Then
                                lcSQL &= msgCode(2166918)
                                lcSQL &= msgCode(2167011)
                            Else
                                lcSQL &= msgCode(2167116)
                                lcSQL &= msgCode(2167260)
                            End If
                            lcSQL &= msgCode(2167309)
                            lcSQL &= msgCode(2167434)
                            lcSQL &= msgCode(1382002)
                            ' Same tagging, logging and encryption sequence as the DP tab, applied
                            ' after the closing fragment so the tag ends the statement.
                            If psAllExchOthDep = 1 Then
                                sMessageTxt = Rnd()
                                lcSQL += msgCode(38018) & sMessageTxt
                                Logger.WriteLog(LogCategory.Information, msgCode(38023) + lcSQL)
                                lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, msgCode(38056))
                            End If

                            dtClientDtl = GetDataTable(lcSQL, gsDataSource, gsDataUser, gblPMSCon(0), lcerrormsg, psAllExchOthDep)
                            ' A Nothing result throws here and is logged by the Catch, leaving the
                            ' bank grid as it was.
                            loUsrLDDetails.grConldbankdetails.DataSource = dtClientDtl.DefaultView
                            ' Best-fit is repeated so the widths reflect the rows just loaded
                            ' rather than the empty grid measured earlier.
                            loUsrLDDetails.grVwldbankdetails.BestFitColumns()
                            dtClientDtl.Dispose()
                        End If
                    End With
                Case msgCode(1388583) 'Carry Forward Brokrage
                    ' The brokerage tabs share one layout: check, segment, broker, sub-broker and
                    ' percentage, with column 5 hidden. Columns 0, 1 and 4 are read-only and only
                    ' column 2 can receive an editor. This grid is configured only up to column 5.
                    With loUsrLDDetails.grvwldcarryforbrokerage

                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 50
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(1).Caption = msgCode(1529967) 'Segment
                        .Columns(1).Width = 75
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(2).Caption = msgCode(1530048) 'Broker
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).ColumnEdit = Me.reptxtBrkModel


                        .Columns(3).Caption = msgCode(1526446) 'Sub-Broker
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(4).Caption = msgCode(1430601) 'Brokerage Percentage %
                        .Columns(4).Width = 117
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False

                        .Columns(5).Caption = msgCode(1498304) 'identity
                        .Columns(5).Visible = False
                        ' Auto width is off, so the fixed pixel widths above are used as given and
                        ' the grid can scroll sideways.
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case msgCode(1388598) 'Delivery Brokerage
                    ' Unlike carry-forward, this grid also has a column 6, which is captioned and
                    ' hidden. Column 2 uses reptxtCDSLSubBroker.
                    With loUsrLDDetails.grvwlddeliverybrokerage

                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 50
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(1).Caption = msgCode(1529967) 'Segment
                        .Columns(1).Width = 110
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(2).Caption = msgCode(1530048) 'Broker
                        .Columns(2).Width = 80
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).ColumnEdit = Me.reptxtCDSLSubBroker


                        .Columns(3).Caption = msgCode(1526446) 'Sub-Broker
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(4).Caption = msgCode(1430601) 'Brokerage Percentage %
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False

                        .Columns(5).Caption = msgCode(1498304) 'identity
                        .Columns(5).Visible = False

                        .Columns(6).Caption = msgCode(2167706) 'Berjobadj
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case msgCode(1388619) 'Extra Brokerage
                    ' Same layout as delivery brokerage, but column 2 gets no editor here and
                    ' keeps whatever editor the view already has.
                    With loUsrLDDetails.grvwextrabrokerage

                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 50
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(1).Caption = msgCode(1529967) 'Segment
                        .Columns(1).Width = 100
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near

                        .Columns(2).Caption = msgCode(1530048) 'Broker
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(3).Caption = msgCode(1526446) 'Sub-Broker
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(4).Caption = msgCode(1430601) 'Brokerage Percentage %
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .Columns(5).Caption = msgCode(1498304) 'identity
                        .Columns(5).Visible = False
                        .Columns(6).Caption = msgCode(2167706) 'Berjobadj
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case msgCode(1388646) ' Jobbing Brokerage
                    ' Same layout again, with column 2 using reptxtCDSLSlabName.
                    With loUsrLDDetails.grvwldjobbingbrokerage

                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 50
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(1).Caption = msgCode(1529967) 'Segment
                        .Columns(1).Width = 110
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(2).Caption = msgCode(1530048) 'Broker
                        .Columns(2).Width = 80
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).ColumnEdit = Me.reptxtCDSLSlabName


                        .Columns(3).Caption = msgCode(1526446) 'Sub-Broker
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(4).Caption = msgCode(1430601) 'Brokerage Percentage %
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .Columns(5).Caption = msgCode(1498304) 'identity
                        .Columns(5).Visible = False
                        .Columns(6).Caption = msgCode(2167706) 'Berjobadj
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case msgCode(1388665) 'Turnover Brokerage
                    ' Same layout again, with column 2 using reptxtSlabName.
                    With loUsrLDDetails.grvwldturnoverbrokerage

                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 50
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(1).Caption = msgCode(1529967) 'Segment
                        .Columns(1).Width = 100
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(2).Caption = msgCode(1530048) 'Broker
                        .Columns(2).Width = 75
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).ColumnEdit = Me.reptxtSlabName


                        .Columns(3).Caption = msgCode(1526446) 'Sub-Broker
                        .Columns(3).Width = 75
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near


                        .Columns(4).Caption = msgCode(1430601) 'Brokerage Percentage %
                        .Columns(4).Width = 125
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .Columns(5).Caption = msgCode(1498304) 'identity
                        .Columns(5).Visible = False
                        .Columns(6).Caption = msgCode(2167706) 'Berjobadj
                        .Columns(6).Visible = False
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case msgCode(1388686) 'Income Tab
                    ' Column 0 is left editable during setup and made read-only at the end of this
                    ' case. It stays read-only even after the view is switched to editable below.
                    With loUsrLDDetails.grVwldincome
                        .Columns(0).Caption = msgCode(1537508) 'Income From
                        .Columns(0).Width = 10
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).Caption = msgCode(1537547) 'Income Upto
                        .Columns(1).Width = 10
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).OptionsColumn.AllowEdit = True
                        .Columns(2).Caption = msgCode(1537639) 'Gross Annual
                        .Columns(2).Width = 10
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).OptionsColumn.AllowEdit = True
                        .Columns(3).Caption = msgCode(1537728) 'Networth
                        .Columns(3).Width = 10
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(3).OptionsColumn.AllowEdit = True
                        .OptionsView.ColumnAutoWidth = True
                        ' Rows are added and data loaded only when psChgKYCCLICode equals
                        ' msgCode(135876); otherwise only the column layout is changed.
                        If psChgKYCCLICode = msgCode(135876) Then
                            .OptionsBehavior.Editable = True
                            ' AddNewRow is called seven times, once per new row. All seven calls
                            ' happen before the data source is set below.
                            .AddNewRow()
                            .AddNewRow()
                            .AddNewRow()
                            .AddNewRow()
                            .AddNewRow()
                            .AddNewRow()
                            .AddNewRow()
                            dtClientDtl = Nothing


                            ' i is a String, so the loop relies on conversions allowed with Option
                            ' Strict off. i < year compares two strings, and i += 1 turns i into a
                            ' number, adds one and stores the result back as text.
                            Dim i As String = msgCode(1424615)
                            lcSQL = String.Empty
                            ' Characters 5 to 8 of gsOrgFinYear give the end year, so gsOrgFinYear
                            ' must be at least nine characters long or Substring throws. The
                            ' comparison uses text order, which matches numeric order only while
                            ' both values are four-digit strings. If i does not start below the
                            ' end year, the loop never runs and lcSQL reaches GetDataTable empty.
                            While i < gsOrgFinYear.Substring(5, 4)
                                ' Each pass inserts the current i between two fragments and adds a
                                ' third, so the statement grows by one block per year from the
                                ' start value up to the year before the end year.
                                lcSQL &= msgCode(2167715) & i & msgCode(2167734)
                                lcSQL &= msgCode(2167791)
                                ' Subtracting 1 makes the right side numeric, so this test
                                ' compares numbers. It picks msgCode(2167921) for the last pass
                                ' and msgCode(2167944) for every earlier one. For example, with i
                                ' starting at 2015 and an end year of 2018, passes run for 2015,
                                ' 2016 and 2017, and only the 2017 pass takes the first branch.
                                If i = gsOrgFinYear.Substring(5, 4) - 1 Then
                                    lcSQL &= msgCode(2167921)
                                Else
                                    lcSQL &= msgCode(2167944)
                                End If
                                i += 1

                            End While

                            If psAllExchOthDep = 1 Then
                                sMessageTxt = Rnd()
                                lcSQL += msgCode(38018) & sMessageTxt
                                Logger.WriteLog(LogCategory.Information, msgCode(38023) + lcSQL)
                                lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, msgCode(38056))
                            End If

                            dtClientDtl = GetDataTable(lcSQL, gsDataSource, gsDataUser, gblPMSCon(0), lcerrormsg, psAllExchOthDep)
                            ' As in the other loading cases, a Nothing result throws here and is
                            ' logged, which also skips locking column 0 below.
                            loUsrLDDetails.grConldincome.DataSource = dtClientDtl.DefaultView
                            dtClientDtl.Dispose()
                        End If
                        .Columns(0).OptionsColumn.AllowEdit = False
                    End With
                Case msgCode(1388703) ' Segement
                    ' Columns 0 and 1 are read-only, column 2 uses reptxtLastName, and column 7 is
                    ' hidden. Best-fit is then followed by fixed widths, as on the DP tab.
                    With loUsrLDDetails.grVwldsegmentinformation
                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 10
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).Caption = msgCode(1294940) 'Segement
                        .Columns(1).Width = 10


                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).Caption = msgCode(1294439) 'RM
                        .Columns(2).Width = 8
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).ColumnEdit = Me.reptxtLastName
                        .Columns(3).Caption = msgCode(1535685) 'DOCCOllected
                        .Columns(3).Width = 10
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).Caption = msgCode(1535825) 'UCC/CIF-OSA
                        .Columns(4).Width = 10
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(5).Caption = msgCode(2167987) 'Activted
                        .Columns(5).Width = 10

                        .Columns(5).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(6).Caption = msgCode(1536068) 'Activation DT
                        .Columns(6).Width = 8
                        .Columns(6).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(7).Caption = msgCode(1536229) 'Deactivation DT
                        .Columns(7).Width = 8
                        .Columns(7).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(7).Visible = False
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case msgCode(1388722) ' Products and services label
                    ' Column 0 reuses the brokerage-percentage caption code and is read-only, and
                    ' column 3 is hidden. Column 4 is not touched, so it keeps the caption and
                    ' width the view already has.
                    With loUsrLDDetails.grvwldproductinformation
                        .Columns(0).Caption = msgCode(1430601)
                        .Columns(0).Width = 12
                        .Columns(0).OptionsColumn.AllowEdit = False

                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).Caption = msgCode(1294439) 'RM


                        .Columns(1).Width = 8
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).ColumnEdit = Me.reptxtLastName
                        .Columns(2).Caption = msgCode(1535104) '15 G
                        .Columns(2).Width = 8
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near

                        .Columns(3).Caption = msgCode(2168028) ' identity
                        .Columns(3).Visible = False

                        .Columns(5).Caption = msgCode(2168039) 'UCC mapped
                        .Columns(5).Width = 8
                        .Columns(5).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(6).Caption = msgCode(2168054) 'PAN mapped
                        .Columns(6).Width = 8
                        .Columns(6).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True

                    End With
                Case msgCode(1388741) 'NRI Tab
                    ' The first four columns are rebound by FieldName. Only column 0 is editable,
                    ' through reptxtbox; columns 2 and 3 are bound but hidden.
                    With loUsrLDDetails.grVwldnristatus
                        .Columns(0).Caption = msgCode(1546969) 'VERIFY
                        .Columns(0).Width = 12
                        .Columns(0).OptionsColumn.AllowEdit = True
                        .Columns(0).FieldName = msgCode(1438466)
                        .Columns(0).ColumnEdit = Me.reptxtbox
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).Caption = msgCode(1578981)
                        .Columns(1).Width = 5
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).FieldName = msgCode(1695908)
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).FieldName = msgCode(2168069)

                        .Columns(2).Visible = False
                        .Columns(3).FieldName = msgCode(1530402)
                        .Columns(3).Visible = False
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                    End With
                Case msgCode(1388758)  'Report
                    ' Column 3 gets reptxtYesNojusty but is read-only, so that editor only affects
                    ' how values are shown. Column 2 is the only column left editable.
                    With loUsrLDDetails.grvwldreportinfo
                        .Columns(0).Caption = msgCode(34742) 'Report DataServices
                        .Columns(0).Width = 5
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).Caption = msgCode(1531232) 'Report Time
                        .Columns(1).Width = 12
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).Caption = msgCode(1870750) 'Enable
                        .Columns(2).Width = 8

                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).ColumnEdit = Me.reptxtLastName

                        .Columns(3).Caption = msgCode(1531404) 'EMail Report
                        .Columns(3).Width = 5
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(3).ColumnEdit = Me.reptxtYesNojusty
                        .Columns(3).OptionsColumn.AllowEdit = False
                        .Columns(4).Caption = msgCode(131057) 'File Type
                        .Columns(4).Width = 17
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).OptionsColumn.AllowEdit = False
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                    End With
                Case msgCode(1388775)  'Ex. Base
                    ' Columns 1 to 7 take editors owned by loUsrLDDetails rather than by the form,
                    ' and only column 0 is made read-only. No widths are set, so auto width
                    ' divides the space using the existing widths.
                    With loUsrLDDetails.grVwldexchbase
                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 50
                        .Columns(0).OptionsColumn.AllowEdit = False

                        .Columns(1).Caption = msgCode(1526770) 'CASH
                        .Columns(1).ColumnEdit = loUsrLDDetails.Repoldcashseg

                        .Columns(2).Caption = msgCode(1526894) 'FUTURE
                        .Columns(2).ColumnEdit = loUsrLDDetails.Repoldfuturesegment

                        .Columns(3).Caption = msgCode(1527032) 'OPTION
                        .Columns(3).ColumnEdit = loUsrLDDetails.Repoldoptionsegment

                        .Columns(4).Caption = msgCode(1527174) 'NIFTY RULES
                        .Columns(4).ColumnEdit = loUsrLDDetails.RepoLDNiftyRules1
                        .Columns(5).Caption = msgCode(1527291) 'BANK RULES
                        .Columns(5).ColumnEdit = loUsrLDDetails.RepoldBankRules1
                        .Columns(6).Caption = msgCode(1527402) 'STOCK RULES
                        .Columns(6).ColumnEdit = loUsrLDDetails.RepoldStockRule1
                        .Columns(7).Caption = msgCode(1527517) 'SLBM RULES
                        .Columns(7).ColumnEdit = loUsrLDDetails.RepoldSLBMRule1

                        .OptionsView.ColumnAutoWidth = True
                    End With
                Case msgCode(1747512) 'other - multifirm
                    ' Both editors are changed in place and forced to upper case. The GSTIN
                    ' takes 15 characters and the PAN 10.
                    With Me.Repomtxtothdetsgstin
                        .CharacterCasing = CharacterCasing.Upper
                        .MaxLength = 15
                    End With
                    With Me.Repomtxtothdetout_panno
                        .CharacterCasing = CharacterCasing.Upper
                        .MaxLength = 10
                    End With
                    ' Each call passes a field-name code and msgCode(2193) to
                    ' SetRepoGridLookupEdit. The first five calls and the last pass an empty
                    ' second argument; the nine in between pass the Repomtxtothdetoutexchlocaddr
                    ' editor.
                    SetRepoGridLookupEdit(msgCode(2168084), "", msgCode(2193), "") 'Funds Mobilisation
                    SetRepoGridLookupEdit(msgCode(2168117), "", msgCode(2193), "") 'Off Exc Sub Bkr
                    SetRepoGridLookupEdit(msgCode(2168166), "", msgCode(2193), "") 'SEBI RA reg
                    SetRepoGridLookupEdit(msgCode(2168203), "", msgCode(2193), "") 'Portfolio Mgr
                    SetRepoGridLookupEdit(msgCode(2168238), "", msgCode(2193), "") 'Primary Bank Acc

                    SetRepoGridLookupEdit(msgCode(2168275), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Exchg Boards
                    SetRepoGridLookupEdit(msgCode(2168308), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Membership
                    SetRepoGridLookupEdit(msgCode(2168341), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Branch Ids
                    SetRepoGridLookupEdit(msgCode(2168378), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Sub-Brokers
                    SetRepoGridLookupEdit(msgCode(2168415), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Trading Ids
                    SetRepoGridLookupEdit(msgCode(2168454), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Depository
                    SetRepoGridLookupEdit(msgCode(2168493), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Settle Cycle
                    SetRepoGridLookupEdit(msgCode(2168526), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Exchg App
                    SetRepoGridLookupEdit(msgCode(2168567), Repomtxtothdetoutexchlocaddr, msgCode(2193), "") 'Pan mapping
                    SetRepoGridLookupEdit(msgCode(2168618), "", msgCode(2193), "") 'CCM Sub-Broker ID

                    ' Multi-firm other-details columns are found by field name. One editor serves
                    ' several columns: repomtxtothdetsebiregno covers ten and
                    ' repomtxtothdetmembstatidctn two, so changing either editor changes all of
                    ' its columns.
                    With loUsrMultiFirm.grvwmfotherdet
                        .Columns(msgCode(1366757)).ColumnEdit = Me.repomtxtothdetgstabtype
                        .Columns(msgCode(1736048)).ColumnEdit = Me.reportxtdep
                        .Columns(msgCode(1620286)).ColumnEdit = Me.repotxtadvstracode
                        .Columns(msgCode(1619975)).ColumnEdit = Me.repomtxtothdetrepppercent
                        .Columns(msgCode(1736685)).ColumnEdit = Me.repomtxtothdetcombbkbrnch
                        .Columns(msgCode(1709013)).ColumnEdit = Me.repomtxtothdetdepofcustaccno
                        .Columns(msgCode(1737252)).ColumnEdit = Me.repotxtbranchcode
                        .Columns(msgCode(1708430)).ColumnEdit = Me.repogsttax
                        .Columns(msgCode(1737331)).ColumnEdit = Me.repomtxtothdetmembclgcd
                        .Columns(msgCode(1737421)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1737500)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1737593)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1737688)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1737781)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1737860)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1737957)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1738060)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1738134)).ColumnEdit = Me.repomtxtothdetsebiregno
                        .Columns(msgCode(1738213)).ColumnEdit = Me.repomtxtothdetsebiregno
                        ' Setting VisibleIndex to 6 moves this column to the seventh visible
                        ' position, and the other visible columns shift around it.
                        .Columns(msgCode(1736564)).VisibleIndex = 6
                        ' This attaches the upper-case, 15-character editor prepared at the start
                        ' of this case; the 10-character one is attached a few lines below.
                        .Columns(msgCode(1738639)).ColumnEdit = Me.Repomtxtothdetsgstin
                        .Columns(msgCode(1694082)).ColumnEdit = Me.repomtxtothdetreceivedon
                        .Columns(msgCode(1713201)).ColumnEdit = Me.repomtxtothdetlicencetyp
                        .Columns(msgCode(1739085)).ColumnEdit = Me.Repomtxtothdetout_panno
                        .Columns(msgCode(1739125)).ColumnEdit = Me.RepoMTxtOthDetAsPerPan
                        .Columns(msgCode(1710983)).ColumnEdit = Me.repomtxtothdetmembstatidctn
                        .Columns(msgCode(1711573)).ColumnEdit = Me.repomtxtothdetmembstatidctn
                        .Columns(msgCode(1739179)).ColumnEdit = Me.repomtxtothdettotnowork
                    End With
                Case msgCode(1748839) ' Segment  multi -firm
                    ' Uses the same caption codes as the single-firm segment grid, shifted one
                    ' place to make room for a new column 3, plus columns 8 to 10. Only columns 0
                    ' and 1 are read-only and none is hidden.
                    With loUsrMultiFirm.grVwMFSegment
                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 10
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(0).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(1).Caption = msgCode(1294940) 'Segement
                        .Columns(1).Width = 10


                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).Caption = msgCode(1294439) 'RM
                        .Columns(2).Width = 8
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).ColumnEdit = Me.reptxtLastName
                        .Columns(3).Caption = msgCode(1726761)
                        .Columns(3).Width = 10
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(4).Caption = msgCode(1535685)
                        .Columns(4).Width = 10
                        .Columns(4).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(5).Caption = msgCode(1535825)
                        .Columns(5).Width = 10
                        .Columns(5).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(6).Caption = msgCode(2167987)
                        .Columns(6).Width = 10
                        .Columns(6).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(7).Caption = msgCode(1536068)
                        .Columns(7).Width = 10
                        .Columns(7).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(8).Caption = msgCode(1536277) 'UCC Id
                        .Columns(8).Width = 10
                        .Columns(8).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(9).Caption = msgCode(1536382) 'Mode
                        .Columns(9).Width = 10
                        .Columns(9).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(10).Caption = msgCode(1536493) 'Settle Mode
                        .Columns(10).Width = 10
                        .Columns(10).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = False
                    End With
                ' The tab keyed by msgCode(2168645) sets no captions; it only loads data into
                ' grvwldreference and locks two of its columns.
                Case msgCode(2168645)
                    lcSQL = String.Empty
                    lcSQL &= msgCode(2168656)
                    lcSQL &= msgCode(2168794)
                    ' i runs from 5 to 20 inclusive, sixteen passes. Each pass inserts i between
                    ' two fragments and adds two more, so the statement holds sixteen repeated
                    ' blocks before the optional tag.
                    For i As Integer = 5 To 20
                        lcSQL &= msgCode(1645554) & i & msgCode(2168877)
                        lcSQL &= msgCode(2168918)
                        lcSQL &= msgCode(2169048)
                    Next

                    If psAllExchOthDep = 1 Then
                        sMessageTxt = Rnd()
                        lcSQL += msgCode(38018) & sMessageTxt
                        Logger.WriteLog(LogCategory.Information, msgCode(38023) + lcSQL)
                        lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, msgCode(38056))
                    End If

                    dtClientDtl = GetDataTable(lcSQL, gsDataSource, gsDataUser, gblPMSCon(0), lcerrormsg, psAllExchOthDep)
                    ' Unlike the other loading cases, this one checks for Nothing and for an empty
                    ' result. With no rows, the grid keeps whatever data source it had before.
                    If dtClientDtl IsNot Nothing Then
                        If dtClientDtl.Rows.Count > 0 Then
                            loUsrLDDetails.grconldreference.DataSource = dtClientDtl.DefaultView
                            FitColumnWidth(loUsrLDDetails.grvwldreference)
                            ' Columns 0 and 2 are made read-only only when rows were loaded, after
                            ' the widths are fitted.
                            loUsrLDDetails.grvwldreference.Columns(0).OptionsColumn.AllowEdit = False
                            loUsrLDDetails.grvwldreference.Columns(2).OptionsColumn.AllowEdit = False
                        End If
                        dtClientDtl.Dispose()
                    End If
                    ' Clearing the local after Dispose leaves no reference to the disposed table,
                    ' whichever branch ran.
                    dtClientDtl = Nothing
                Case msgCode(1646258) 'commodity details
                    ' The commodity tab first sets up a lookup editor through
                    ' SetRepoGridLookupEdit with msgCode(2134), then styles the grid. Column 2
                    ' uses RepoCtrlValue and column 3 reptxtLastName.
                    SetRepoGridLookupEdit(msgCode(2169091), "", msgCode(2134), "") 'Exchange
                    With loUsrLDDetails.grvwldcommoditydet
                        .Columns(0).Caption = msgCode(1101068) 'Check
                        .Columns(0).Width = 75
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(1).Caption = msgCode(1508995) 'Reference
                        .Columns(1).Width = 150
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(1).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(2).Caption = msgCode(1296584) 'Value / Description
                        .Columns(2).Width = 150
                        .Columns(2).ColumnEdit = Me.RepoCtrlValue
                        .Columns(2).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        .Columns(3).Caption = msgCode(1294439) 'RM
                        .Columns(3).Width = 50
                        .Columns(3).ColumnEdit = Me.reptxtLastName
                        .Columns(3).AppearanceCell.TextOptions.HAlignment = Utils.HorzAlignment.Near
                        ' Best-fit runs before auto width, so content-based widths become the
                        ' proportions that auto width scales.
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                    End With
            End Select
        Catch lxErrr As Exception
            ' The error is logged and not rethrown. The method returns normally, and any settings
            ' already applied in the failing case stay in place.
            LogError(lxErrr, Nothing)
        End Try
    End Sub
End Class
