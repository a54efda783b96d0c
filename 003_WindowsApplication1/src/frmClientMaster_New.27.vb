' Configures and attaches the in-place editor for a single column of the holder-details grid
' inside loUsrCDSLDetails, picked by the column name passed to showcdslrepository. Plain columns
' get a form-level repository item set up for casing, maximum length, Tag, masks or date formats.
' Lookup columns first load rows from tab_parameter_dtl through ccmclient.FillDataset, then bind
' them to a lookup item. When gcomboActiveExchSeg matches, the query text gets a random suffix and
' is encrypted before it is sent, which also overwrites the shared gcEncryptionString. Option
' Compare Text makes the string matching in Select Case ignore case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports System.Net.Mail
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing.Drawing2D
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports CCMService.Authentication
Imports System.Data.OleDb

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Takes one column name and compares it with the gc column constants. A name that matches no
    ''' case returns without doing anything. Each case reconfigures an existing form-level
    ''' repository item and assigns it to the column's ColumnEdit, so calling again for the same
    ''' column reuses and overwrites that same item instead of building a new one.
    ''' </summary>
    Public Sub showcdslrepository(ByVal lcoption As String)
        ' Handed to every FillDataset call but never read again in this method.
        Dim ErrorMsg As String = String.Empty
        Dim loconstr As String = String.Empty
        ' The lookup cases replace this table with the FillDataset result, which is a separate
        ' object.
        Dim lods As New DataTable
        ' Every call starts with an empty query string, so the country case's += appends to "" and
        ' ends up holding only its own SELECT.
        loconstr = ""
        ' Any exception below is caught, logged and shown, so a failure part-way leaves the column
        ' with whatever editor it had before the attaching step.
        Try
            Select Case lcoption
                ' Check-box column. A null cell shows as grayed, a ticked box stores "Y" and a
                ' cleared box stores "N".
                Case gccbCDSLHOLDERCORRFLAG

                    repolecdslHOLDERCORRFLAG.AutoHeight = False


                    ' A null cell from the data source is drawn in the indeterminate grayed state,
                    ' not as unticked.
                    repolecdslHOLDERCORRFLAG.NullStyle = StyleIndeterminate.Grayed
                    repolecdslHOLDERCORRFLAG.ValueChecked = "Y"
                    repolecdslHOLDERCORRFLAG.ValueGrayed = "N"
                    repolecdslHOLDERCORRFLAG.ValueUnchecked = "N"
                    repolecdslHOLDERCORRFLAG.Name = "repolecdslHOLDERCORRFLAG"

                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbCDSLHOLDERCORRFLAG).ColumnEdit = repolecdslHOLDERCORRFLAG

                ' Same check-box setup as the correspondence flag, applied to the
                ' permanent-address flag column.
                Case gccbCDSLHOLDERPERMFLAG

                    repolecdslHOLDERPERMFLAG.AutoHeight = False


                    repolecdslHOLDERPERMFLAG.NullStyle = StyleIndeterminate.Grayed
                    repolecdslHOLDERPERMFLAG.ValueChecked = "Y"
                    repolecdslHOLDERPERMFLAG.ValueGrayed = "N"
                    repolecdslHOLDERPERMFLAG.ValueUnchecked = "N"
                    repolecdslHOLDERPERMFLAG.Name = "repolecdslHOLDERPERMFLAG"

                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbCDSLHOLDERPERMFLAG).ColumnEdit = repolecdslHOLDERPERMFLAG

                ' Text columns follow one pattern. Upper casing converts letters as they are
                ' typed, MaxLength caps how many characters can be entered, and Name lets event
                ' handlers tell which editor fired.
                Case gccbcdslholdertitle

                    repolecdslholdertitle.CharacterCasing = CharacterCasing.Upper
                    repolecdslholdertitle.MaxLength = 10
                    ' Nothing in this method reads the Tag. Title, suffix and the first, middle,
                    ' last and father/husband name columns all share gcolumnposorder.
                    repolecdslholdertitle.Tag = gcolumnposorder
                    repolecdslholdertitle.Name = "repolecdslholdertitle"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholdertitle).ColumnEdit = repolecdslholdertitle


                Case gccbcdslholdersuffix
                    repolecdslholdersuffix.CharacterCasing = CharacterCasing.Upper
                    repolecdslholdersuffix.MaxLength = 10
                    repolecdslholdersuffix.Tag = gcolumnposorder
                    repolecdslholdersuffix.Name = "repolecdslholdersuffix"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholdersuffix).ColumnEdit = repolecdslholdersuffix


                Case gccbcdslholderfname
                    repolecdslholderfname.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderfname.MaxLength = 100
                    repolecdslholderfname.Tag = gcolumnposorder
                    repolecdslholderfname.Name = "repolecdslholderfname"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderfname).ColumnEdit = repolecdslholderfname

                Case gccbcdslholdermname
                    repolecdslholdermname.CharacterCasing = CharacterCasing.Upper
                    repolecdslholdermname.MaxLength = 30
                    repolecdslholdermname.Tag = gcolumnposorder
                    repolecdslholdermname.Name = "repolecdslholdermname"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholdermname).ColumnEdit = repolecdslholdermname

                Case gccbcdslholderlname
                    repolecdslholderlname.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderlname.MaxLength = 30
                    repolecdslholderlname.Tag = gcolumnposorder
                    repolecdslholderlname.Name = "repolecdslholderlname"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderlname).ColumnEdit = repolecdslholderlname
                Case gccbcdslholderlfahusname

                    ' Gets the same 100-character limit as the first-name column, while middle and
                    ' last names are capped at 30.
                    repolecdslholderlfahusname.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderlfahusname.MaxLength = 100
                    repolecdslholderlfahusname.Tag = gcolumnposorder
                    repolecdslholderlfahusname.Name = "repolecdslholderlfahusname"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderlfahusname).ColumnEdit = repolecdslholderlfahusname


                ' Shares the gcolumnTutilizedPan Tag with the PAN, phone and ISD columns.
                Case gccbcdslholderitcircle
                    repolecdslholderitcircle.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderitcircle.MaxLength = 15
                    repolecdslholderitcircle.Tag = gcolumnTutilizedPan
                    repolecdslholderitcircle.Name = "repolecdslholderitcircle"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderitcircle).ColumnEdit = repolecdslholderitcircle

                Case gccbcdslholderPan
                    repolecdslholderPan.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderPan.MaxLength = 10
                    repolecdslholderPan.Tag = gcolumnTutilizedPan
                    ' The mask type is set to RegEx before EditMask is assigned, so
                    ' gcomboFormatPanMask is read as a regular expression. MaxLength 10 still
                    ' limits how much can be typed.
                    repolecdslholderPan.Mask.MaskType = MaskType.RegEx
                    ' Buttons(0) needs the editor to have at least one button. If it has none, the
                    ' exception is caught and the PAN column keeps its previous editor.
                    repolecdslholderPan.Buttons(0).Kind = ButtonPredefines.Left
                    ' Cells that are not being edited show their value through the same mask, not
                    ' as raw text.
                    repolecdslholderPan.Mask.UseMaskAsDisplayFormat = True
                    repolecdslholderPan.Mask.EditMask = gcomboFormatPanMask
                    repolecdslholderPan.Name = "repolecdslholderPan"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderPan).ColumnEdit = repolecdslholderPan

                ' The parameter type in the WHERE clause is the column-name constant itself, so
                ' the lookup rows are the tab_parameter_dtl entries filed under that name. Codes
                ' come from tpdm_ccmp_frto.
                Case gccbcdslholderPanverificationCode
                    loconstr = ""
                    loconstr += "Select distinct tpdm_ccmp_frto as codes , tpdm_parm_valu as codesdesc,tpdm_seg_valu as mkttype  "
                    loconstr += "from tab_parameter_dtl where tpdm_parm_type = '" & gccbcdslholderPanverificationCode & "'"
                    ' For segment 1 the query gets "||'" and a random number appended. Rnd returns
                    ' a Single in [0,1), so the suffix looks like "0.7055475". The plain query is
                    ' logged and only then encrypted with gcEncryptKey.
                    If gcomboActiveExchSeg = 1 Then
                        ' gcEncryptionString is shared state, and every encrypted lookup
                        ' overwrites it with a new random value.
                        gcEncryptionString = CStr(Rnd())
                        loconstr = loconstr + "||'" + gcEncryptionString '17 Jun 2024
                        Logger.WriteLog(LogCategory.LogInfo, "loconstr is " + loconstr)
                        loconstr = CommonCryptoEngine.EncryptSql(loconstr, gcEncryptKey)
                    End If
                    ' The same gcOraDB value is passed twice, along with the first gcacess entry
                    ' and the active segment.
                    lods = ccmclient.FillDataset(loconstr, gcOraDB, gcOraDB, gcacess(0), ErrorMsg, gcomboActiveExchSeg)
                    ' If the result is Nothing or has zero rows, the column keeps whatever editor
                    ' it had before and the user sees no message.
                    If lods IsNot Nothing Then
                        If lods.Rows.Count > 0 Then
                            With repolecdslholderPanVerCode
                                ' Both verification lookups set AccessibleName to the
                                ' correspondence-flag constant, while the country and aicode
                                ' lookups use their own column constants.
                                .AccessibleName = gccbCDSLHOLDERCORRFLAG
                                ' The binding is cleared before the new view is assigned, so a
                                ' repeated call rebinds fresh rows.
                                .DataSource = Nothing
                                .DataSource = lods.DefaultView
                                ' The cell stores the code column and shows the description
                                ' column, assuming gcdescvalu and gccodevalu match the codesdesc
                                ' and codes aliases.
                                .DisplayMember = gcdescvalu
                                .ValueMember = gccodevalu
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                ' With HideTextEditor nothing can be typed freely, so a value can
                                ' only come from the list. Space closes the popup, and the list
                                ' opens as soon as typing starts.
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderPanverificationCode).ColumnEdit = repolecdslholderPanVerCode
                        End If
                        ' Runs whether or not any rows came back, once the DefaultView has been
                        ' handed to the editor.
                        lods.Dispose()
                    End If

                ' Phone allows 17 characters and ISD allows 6. Both share the gcolumnTutilizedPan
                ' Tag.
                Case gccbcdslholderPhone
                    repolecdslholderPhone.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderPhone.MaxLength = 17
                    repolecdslholderPhone.Tag = gcolumnTutilizedPan
                    repolecdslholderPhone.Name = "repolecdslholderPhone"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderPhone).ColumnEdit = repolecdslholderPhone

                Case gccbcdslholderISD
                    repolecdslholderISD.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderISD.MaxLength = 6
                    repolecdslholderISD.Tag = gcolumnTutilizedPan
                    repolecdslholderISD.Name = "repolecdslholderISD"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderISD).ColumnEdit = repolecdslholderISD

                ' Lower casing applies to this column only. Its Tag is gccolsequencenumber.
                Case gccbcdslholderEmail
                    repolecdslholderEmail.CharacterCasing = CharacterCasing.Lower
                    repolecdslholderEmail.MaxLength = 100
                    repolecdslholderEmail.Tag = gccolsequencenumber
                    repolecdslholderEmail.Name = "repolecdslholderEmail"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderEmail).ColumnEdit = repolecdslholderEmail

                ' Capped at 12 characters and tagged with gccoluid.
                Case gccbcdslholderUID
                    repolecdslholderUID.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderUID.MaxLength = 12
                    repolecdslholderUID.Tag = gccoluid
                    repolecdslholderUID.Name = "repolecdslholderUID"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderUID).ColumnEdit = repolecdslholderUID

                ' Same lookup flow as PAN verification, except the codes come from tpdm_parm_frto
                ' and not tpdm_ccmp_frto.
                Case gccbcdslholderUIDverificationCode
                    loconstr = ""
                    loconstr = "Select distinct tpdm_parm_frto as codes , tpdm_parm_valu as codesdesc,tpdm_seg_valu as mkttype  " &
                        "from tab_parameter_dtl where tpdm_parm_type = '" & gccbcdslholderUIDverificationCode & "'"
                    If gcomboActiveExchSeg = 1 Then
                        gcEncryptionString = CStr(Rnd())
                        loconstr = loconstr + "||'" + gcEncryptionString '17 Jun 2024
                        Logger.WriteLog(LogCategory.LogInfo, "loconstr is " + loconstr)
                        loconstr = CommonCryptoEngine.EncryptSql(loconstr, gcEncryptKey)
                    End If
                    lods = ccmclient.FillDataset(loconstr, gcOraDB, gcOraDB, gcacess(0), ErrorMsg, gcomboActiveExchSeg)
                    If lods IsNot Nothing Then
                        If lods.Rows.Count > 0 Then
                            With repocdslholderuidverification
                                .AccessibleName = gccbCDSLHOLDERCORRFLAG
                                .DataSource = Nothing
                                .DataSource = lods.DefaultView
                                .DisplayMember = gcdescvalu
                                .ValueMember = gccodevalu
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderUIDverificationCode).ColumnEdit = repocdslholderuidverification
                        End If
                        lods.Dispose()
                    End If
                ' The three address lines, the PIN and the reason column all carry gccnotional as
                ' their Tag. The address lines and the PIN allow 55 characters.
                Case gccbcdslholderadd1
                    repolecdslholderadd1.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderadd1.MaxLength = 55
                    repolecdslholderadd1.Tag = gccnotional
                    repolecdslholderadd1.Name = "repolecdslholderadd1"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderadd1).ColumnEdit = repolecdslholderadd1

                Case gccbcdslholderadd2
                    repolecdslholderadd2.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderadd2.MaxLength = 55
                    repolecdslholderadd2.Tag = gccnotional
                    repolecdslholderadd2.Name = "repolecdslholderadd2"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderadd2).ColumnEdit = repolecdslholderadd2

                Case gccbcdslholderadd3
                    repolecdslholderadd3.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderadd3.MaxLength = 55
                    repolecdslholderadd3.Tag = gccnotional
                    repolecdslholderadd3.Name = "repolecdslholderadd3"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderadd3).ColumnEdit = repolecdslholderadd3

                ' City is capped at 20 characters and tagged with gccbcdsldiscretionary.
                Case gccbcdslholderCity
                    repolecdslholderCity.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderCity.MaxLength = 20
                    repolecdslholderCity.Tag = gccbcdsldiscretionary
                    repolecdslholderCity.Name = "repolecdslholderCity"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderCity).ColumnEdit = repolecdslholderCity

                ' No Tag is assigned here, so the State editor keeps whatever Tag it already had.
                Case gccbcdslholderState
                    repolecdslholderState.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderState.MaxLength = 25

                    repolecdslholderState.Name = "repolecdslholderState"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderState).ColumnEdit = repolecdslholderState

                ' The parameter type is the fixed literal '75' and the query has no DISTINCT. This
                ' case tests gcomboActiveExchSeg against "E", not 1, and encrypts with
                ' gcCountryEncryptKey.
                Case gccbcdslholdercountry
                    loconstr += ""
                    loconstr += "Select tpdm_ccmp_frto as codes,tpdm_parm_valu as codesdesc,tpdm_seg_valu as mkttype from tab_parameter_dtl where tpdm_parm_type = '75'"
                    If gcomboActiveExchSeg = "E" Then
                        gcEncryptionString = CStr(Rnd())
                        loconstr = loconstr + "||'" + gcEncryptionString '17 Jun 2024
                        ' The plain query and the encrypted result are both written to the log.
                        Logger.WriteLog(LogCategory.LogInfo, "loconstr is " + loconstr)
                        loconstr = CommonCryptoEngine.EncryptSql(loconstr, gcCountryEncryptKey)
                        Logger.WriteLog(LogCategory.LogInfo, "clientcodesEncrypt str : " + loconstr)
                    End If
                    lods = ccmclient.FillDataset(loconstr, gcOraDB, gcOraDB, gcacess(0), ErrorMsg, gcomboActiveExchSeg)
                    If lods IsNot Nothing Then
                        If lods.Rows.Count > 0 Then
                            ' DisplayMember and ValueMember both point to gcdescvalu, so the cell
                            ' holds the description text and not a code.
                            With repolecdslholdercountry
                                .AccessibleName = gccbcdslholdercountry 'to identify which column got triggered
                                .DataSource = Nothing
                                .DataSource = lods.DefaultView
                                .DisplayMember = gcdescvalu 'Value stored to the database
                                .ValueMember = gcdescvalu
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholdercountry).ColumnEdit = repolecdslholdercountry
                        End If
                        lods.Dispose()
                    End If

                Case gccbcdslholderPin
                    repolecdslholderPin.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderPin.MaxLength = 55
                    repolecdslholderPin.Tag = gccnotional
                    repolecdslholderPin.Name = "repolecdslholderPin"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbcdslholderPin).ColumnEdit = repolecdslholderPin

                ' The product filter depends on the logged-in client. If ClientId equals
                ' gcTelvevexMoney the fixed gcACMMtfRegn is used; otherwise the trimmed product
                ' text from the user control is used.
                Case gccbholderaicode
                    Dim cdslproduct As String = ""
                    If gclogininfo.ClientId = gcTelvevexMoney Then
                        cdslproduct = (gcACMMtfRegn)
                    Else
                        cdslproduct = (loUsrCDSLDetails.ntxtcdslproduct.Text.ToString.Trim)
                    End If
                    loconstr = ""
                    loconstr += ""
                    loconstr += "SELECT  tpdm_spcr_frto as plancode ,tpdm_spcr_valu  as plandesc, tpdm_parm_valu as citycode,"
                    loconstr += "tpdm_parm_frto as aicode,tpdm_seg_valu as mkttype  "
                    ' Single quotes in the product text are doubled so they stay inside the
                    ' literal. For example, AB'C becomes AB''C.
                    loconstr += "FROM tab_parameter_dtl  where tpdm_parm_type = '" & gccbholderaicode & "' AND  tpdm_ccmp_frto='" & cdslproduct.Replace("'", "''") & "'"
                    If gcomboActiveExchSeg = 1 Then
                        gcEncryptionString = CStr(Rnd())
                        loconstr = loconstr + "||'" + gcEncryptionString '17 Jun 2024
                        Logger.WriteLog(LogCategory.LogInfo, "loconstr is " + loconstr)
                        loconstr = CommonCryptoEngine.EncryptSql(loconstr, gcEncryptKey)
                    End If

                    ' The query returns plancode, plandesc, citycode, aicode and mkttype. The
                    ' binding below only resolves if gccbholderaicode and glabel name columns
                    ' among these.
                    lods = ccmclient.FillDataset(loconstr, gcOraDB, gcOraDB, gcacess(0), ErrorMsg, gcomboActiveExchSeg)
                    If lods IsNot Nothing Then
                        If lods.Rows.Count > 0 Then
                            ' AccessibleName uses this column's own constant, so handlers can tell
                            ' the aicode lookup apart from the verification lookups.
                            With repolecdslholderaicode
                                .AccessibleName = gccbholderaicode
                                .DataSource = Nothing
                                .DataSource = lods.DefaultView
                                .DisplayMember = gccbholderaicode
                                .ValueMember = glabel
                                .AutoHeight = False
                                .AutoComplete = True
                                .ImmediatePopup = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbholderaicode).ColumnEdit = repolecdslholderaicode
                        End If
                        lods.Dispose()
                    End If
                ' The same gccomboFormatDate string drives display formatting, edit formatting and
                ' the edit mask, so entered and shown dates use one layout.
                Case gccbCDSLHOLDERDOB

                    repolecdslholderDob.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderDob.DisplayFormat.FormatType = FormatType.DateTime
                    repolecdslholderDob.DisplayFormat.FormatString = gccomboFormatDate
                    repolecdslholderDob.EditFormat.FormatType = FormatType.DateTime
                    repolecdslholderDob.EditFormat.FormatString = gccomboFormatDate
                    repolecdslholderDob.EditMask = gccomboFormatDate
                    repolecdslholderDob.Name = "repolecdslholderDob" 'to identify which column got triggered
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbCDSLHOLDERDOB).ColumnEdit = repolecdslholderDob

                ' Capped at 6 characters.
                Case gccbholderreason
                    repolecdslholderreason.CharacterCasing = CharacterCasing.Upper
                    repolecdslholderreason.MaxLength = 6
                    repolecdslholderreason.Tag = gccnotional
                    repolecdslholderreason.Name = "repolecdslholderreason"
                    loUsrCDSLDetails.grvwcdslholderdt.Columns(gccbholderreason).ColumnEdit = repolecdslholderreason

            End Select
        Catch ex As Exception
            ' The log receives the full exception including its stack trace, while the message box
            ' shows only the message text under the form's caption.
            Logger.WriteLog(LogCategory.LogInfo, "showcdslrepository failed for " + lcoption + " : " + ex.ToString())
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
