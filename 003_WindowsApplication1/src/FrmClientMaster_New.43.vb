' Configures the editors and columns of one of three grids on loUsrSpecDetails, chosen by a header
' name passed to setSpecificGrid. The UTISA case applies input masks, casing and length limits to
' shared repository editors, then sets column widths, read-only flags, editors and visibility. The
' PPOA case fills a combo editor and relabels generic CM_ fields with POA-specific captions,
' widths, editors and display formats. The telecalling case only renames four columns and locks
' the view against editing. Option Compare Text makes the Select Case string match in this file
' case-insensitive.
Option Compare Text
Imports System.Security.Cryptography.Pkcs
Imports System.Windows
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Entity.ClientMasterNewEntity
Imports DevExpress.Pdf.Native
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports ImgeditLibCtl
Imports DevExpress.Docs.Model
Imports DevExpress.Office.Utils
Imports DevExpress.Office.PInvoke
Imports System.Transactions
Imports System.ComponentModel
Imports ScanLibCtl
Imports ThumbnailLibCtl
Imports DevExpress.XtraGrid.Views.Base
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Views.Context
Imports wu = DevExpress.XtraEditors.XtraMessageBox
Imports LdSchil.DegreeKm
Imports System.Data.OleDb
Partial Public Class FrmClientMaster_New
    Inherits XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Applies layout and editor settings to one grid, keyed by lcgridname. Because of Option
    ''' Compare Text, "utisa header" selects the same branch as "UTISA Header". A name matching none
    ''' of the three cases changes nothing. Any exception, such as one from a column lookup, skips
    ''' the rest of the current case and goes to ERRHandler, so the settings already applied stay in
    ''' place.
    ''' </summary>
    Public Sub setSpecificGrid(ByVal lcgridname As String)
        Try
            Select Case lcgridname
                Case "UTISA Header"
                    ' The RegEx mask with two letter classes accepts exactly two letters, so "AB"
                    ' or "ab" passes and "A1" does not. MaxLength 2 gives the same limit for typed
                    ' text. This editor is later shared by CM_BRNCD, CM_CUSTSPTYPE and
                    ' CM_EXG_CDSL, so changing it changes all three columns.
                    RepoletxtUTISACLCD.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                    RepoletxtUTISACLCD.Mask.EditMask = "[A-Za-z][A-Za-z]"
                    RepoletxtUTISACLCD.MaxLength = 2

                    ' Five repeated letter classes require exactly five letters, matching the
                    ' MaxLength of 5. The editor is attached only to CM_CLNM4 below.
                    RepoleUTISAZONECD.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                    RepoleUTISAZONECD.Mask.EditMask = "[A-Za-z][A-Za-z][A-Za-z][A-Za-z][A-Za-z]"
                    RepoleUTISAZONECD.MaxLength = 5

                    ' Upper-casing and a 10-character limit apply to every column that uses this
                    ' editor: CM_CLNM2, CM_ADD3, CM_EXNO and CM_OCCDESC.
                    RepoletxtUTISAFIRMCD.CharacterCasing = CharacterCasing.Upper
                    RepoletxtUTISAFIRMCD.MaxLength = 10
                    ' Repoletxtexch is set twice. The later assignment is the one that takes
                    ' effect, so the columns using it (CM_CMCNO2, CM_WEBSITE, CM_OCCCD) accept up
                    ' to 30 upper-cased characters.
                    Repoletxtexch.CharacterCasing = CharacterCasing.Upper
                    Repoletxtexch.MaxLength = 20
                    Repoletxtexch.CharacterCasing = CharacterCasing.Upper
                    Repoletxtexch.MaxLength = 30
                    With loUsrSpecDetails.grVwUTISAdetails
                        ' With auto width off, the grid uses the pixel widths set below as given
                        ' instead of stretching columns to fill the view, so the total can exceed
                        ' the view and scroll horizontally.
                        .OptionsView.ColumnAutoWidth = False
                        .Columns("CM_CLCD").Width = 30
                        .Columns("CM_CLNM").Width = 40
                        .Columns("CM_BRNCD").Width = 50
                        .Columns("CM_FFCODE").Width = 50
                        .Columns("CM_PANNO").Width = 75
                        .Columns("CM_TANNO").Width = 75
                        .Columns("CM_CTCNO").Width = 70
                        .Columns("CM_CUSTSPTYPE").Width = 75
                        .Columns("CM_CAPYN").Width = 75

                        .Columns("CM_CLNM2").Width = 120
                        .Columns("CM_CLNM3").Width = 100
                        .Columns("CM_CLNM4").Width = 100
                        .Columns("CM_ADD1").Width = 150
                        .Columns("CM_ADD2").Width = 150
                        .Columns("CM_ADD3").Width = 150
                        .Columns("CM_CMCNO1").Width = 150
                        .Columns("CM_CMCNO2").Width = 150
                        .Columns("CM_EXNO").Width = 100
                        .Columns("CM_EMAILID").Width = 100
                        .Columns("CM_WEBSITE").Width = 150

                        .Columns("CM_OCCCD").Width = 150
                        .Columns("CM_OCCDESC").Width = 75

                        .Columns("CM_EXG_NSDL").Width = 150
                        .Columns("CM_EXG_CDSL").Width = 100
                        .Columns("CM_AADSTR_DTL").Width = 75
                        .Columns("CM_CHADD").Width = 75
                        .Columns("CM_EXG_OTH").Width = 75

                        .Columns("CM_DOB").Width = 75
                        .Columns("CM_INTRODBY").Width = 75
                        .Columns("CM_RESPHNO").Width = 75


                        ' Every width-set column below is made read-only except CM_CLCD, which
                        ' this code leaves editable. CM_RESPHNO is hidden instead.
                        .Columns("CM_CLNM").OptionsColumn.ReadOnly = True
                        .Columns("CM_BRNCD").OptionsColumn.ReadOnly = True
                        .Columns("CM_FFCODE").OptionsColumn.ReadOnly = True
                        .Columns("CM_PANNO").OptionsColumn.ReadOnly = True
                        .Columns("CM_TANNO").OptionsColumn.ReadOnly = True
                        .Columns("CM_CTCNO").OptionsColumn.ReadOnly = True
                        .Columns("CM_CUSTSPTYPE").OptionsColumn.ReadOnly = True
                        .Columns("CM_CAPYN").OptionsColumn.ReadOnly = True
                        .Columns("CM_ADD1").OptionsColumn.ReadOnly = True
                        .Columns("CM_ADD2").OptionsColumn.ReadOnly = True
                        .Columns("CM_CLNM2").OptionsColumn.ReadOnly = True
                        .Columns("CM_CLNM3").OptionsColumn.ReadOnly = True
                        .Columns("CM_CLNM4").OptionsColumn.ReadOnly = True
                        .Columns("CM_ADD3").OptionsColumn.ReadOnly = True
                        .Columns("CM_CMCNO1").OptionsColumn.ReadOnly = True
                        .Columns("CM_CMCNO2").OptionsColumn.ReadOnly = True
                        .Columns("CM_EXNO").OptionsColumn.ReadOnly = True
                        .Columns("CM_EMAILID").OptionsColumn.ReadOnly = True
                        .Columns("CM_WEBSITE").OptionsColumn.ReadOnly = True
                        .Columns("CM_OCCCD").OptionsColumn.ReadOnly = True
                        .Columns("CM_OCCDESC").OptionsColumn.ReadOnly = True
                        .Columns("CM_EXG_NSDL").OptionsColumn.ReadOnly = True
                        .Columns("CM_EXG_CDSL").OptionsColumn.ReadOnly = True
                        .Columns("CM_AADSTR_DTL").OptionsColumn.ReadOnly = True

                        .Columns("CM_CHADD").OptionsColumn.ReadOnly = True
                        .Columns("CM_EXG_OTH").OptionsColumn.ReadOnly = True
                        .Columns("CM_DOB").OptionsColumn.ReadOnly = True
                        .Columns("CM_INTRODBY").OptionsColumn.ReadOnly = True
                        .Columns("CM_RESPHNO").Visible = False

                        ' Editors are shared repository items, so one mask or length setting
                        ' governs several columns. For example, RepoletxtUTISACLCD's two-letter
                        ' mask covers CM_BRNCD, CM_CUSTSPTYPE and CM_EXG_CDSL. RepoleMCXNO is used
                        ' here without being configured in this method.
                        .Columns("CM_BRNCD").ColumnEdit = RepoletxtUTISACLCD
                        .Columns("CM_CUSTSPTYPE").ColumnEdit = RepoletxtUTISACLCD
                        .Columns("CM_CLNM4").ColumnEdit = RepoleUTISAZONECD
                        .Columns("CM_CLNM2").ColumnEdit = RepoletxtUTISAFIRMCD
                        .Columns("CM_ADD3").ColumnEdit = RepoletxtUTISAFIRMCD
                        .Columns("CM_EXNO").ColumnEdit = RepoletxtUTISAFIRMCD
                        .Columns("CM_CMCNO1").ColumnEdit = RepoleMCXNO
                        .Columns("CM_EMAILID").ColumnEdit = RepoleMCXNO
                        .Columns("CM_CMCNO2").ColumnEdit = Repoletxtexch
                        .Columns("CM_WEBSITE").ColumnEdit = Repoletxtexch
                        .Columns("CM_OCCCD").ColumnEdit = Repoletxtexch
                        .Columns("CM_OCCDESC").ColumnEdit = RepoletxtUTISAFIRMCD
                        .Columns("CM_EXG_CDSL").ColumnEdit = RepoletxtUTISACLCD
                        .Columns("CM_EXG_NSDL").ColumnEdit = RepoleMCXNO
                        ' CM_CLNM2 receives an editor and a width above but is then hidden, so
                        ' those settings only matter if the column is shown again.
                        .Columns("CM_CLNM2").Visible = False
                    End With
                Case "UTIS PPOA Header"
                    With loUsrSpecDetails.grvwutidppoadetails
                        ' Turning auto width off lets the uniform 100-pixel widths below hold,
                        ' rather than being squeezed to fit the view.
                        .OptionsView.ColumnAutoWidth = False
                        ' Upper-casing on Repoletxtpoacommon reaches every column assigned to it
                        ' below, such as the representative, validity, status, telephone and
                        ' country columns. The 30-character limit on Repoletxtpoaadd1 likewise
                        ' covers CM_PANNO, CM_TANNO and CM_CTCNO.
                        Repoletxtpoacommon.CharacterCasing = CharacterCasing.Upper
                        Repoletxtpoaadd1.MaxLength = 30

                        ' Items.Add appends to the existing list and returns the new index.
                        ' Running this case a second time on the same combo adds another full set
                        ' of eight entries after the first. The combo is bound to CM_CLNM2 below.
                        ComboPoamode.Items.Add("SMS")
                        Dim lcmbsubads2 As Integer = ComboPoamode.Items.Add("Email")
                        ComboPoamode.Items.Add("DP")
                        Dim lcmbsubads3 As Integer = ComboPoamode.Items.Add("Mobile App")
                        Dim lcmbsubnomines As Integer = ComboPoamode.Items.Add("Nominees")
                        ComboPoamode.Items.Add("Nominee Relation")
                        Dim lcmbsubket As Integer = ComboPoamode.Items.Add("PoA")
                        Dim lcmbsubothers As Integer = ComboPoamode.Items.Add("Others")


                        ' Captions relabel generic CM_ fields with POA meanings that do not follow
                        ' the field names. For example, CM_OCCCD shows as Relationship and
                        ' CM_BRNCD as Mobile no. Look up columns by field name, not by caption.
                        .Columns("CM_CLCD").Caption = "UCC"
                        .Columns("CM_CLCD").Width = 100
                        .Columns("CM_CLCD").ColumnEdit = RepoletxtCMCLCD

                        .Columns("CM_CLNM").Caption = "Name1"
                        .Columns("CM_CLNM").Width = 100
                        .Columns("CM_CLNM").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_CLNM2").Caption = "Name2"
                        .Columns("CM_CLNM2").Width = 100
                        .Columns("CM_CLNM2").ColumnEdit = ComboPoamode

                        .Columns("CM_CLNM3").Caption = "Name3"
                        .Columns("CM_CLNM3").Width = 100
                        .Columns("CM_CLNM3").ColumnEdit = Repoletxtpoamobile

                        .Columns("CM_CUSTSPTYPE").Caption = "Name4"
                        .Columns("CM_CUSTSPTYPE").Width = 100
                        .Columns("CM_CUSTSPTYPE").ColumnEdit = Repoletxtpoamobile

                        .Columns("CM_OCCCD").Caption = "Relationship"
                        .Columns("CM_OCCCD").Width = 100
                        .Columns("CM_OCCCD").ColumnEdit = Repoletxtpoapan

                        ' The custom pattern "#,###.00" groups thousands and always shows two
                        ' decimals. For a numeric value, 1234.5 displays as 1,234.50. With no
                        ' leading zero digit, 0.5 displays as .50.
                        .Columns("CM_OCCDESC").Caption = "% of Share"
                        .Columns("CM_OCCDESC").Width = 100
                        .Columns("CM_OCCDESC").ColumnEdit = RepoletxtpoaNomineePercent
                        .Columns("CM_OCCDESC").DisplayFormat.FormatString = "#,###.00"


                        .Columns("CM_CLNM4").Caption = "POA Type"
                        .Columns("CM_CLNM4").Width = 100
                        .Columns("CM_CLNM4").ColumnEdit = Repoletxtpoaemailid

                        ' CM_MCXNO uses the same two-decimal pattern as the share column. Its
                        ' editor is RepoletxtpoaPercent, unlike the nominee-percent editor used
                        ' for CM_OCCDESC.
                        .Columns("CM_MCXNO").Caption = "POA ID"
                        .Columns("CM_MCXNO").Width = 100
                        .Columns("CM_MCXNO").ColumnEdit = RepoletxtpoaPercent
                        .Columns("CM_MCXNO").DisplayFormat.FormatString = "#,###.00"

                        .Columns("CM_PANNO").Caption = "ITPAN of POA"
                        .Columns("CM_PANNO").Width = 100
                        .Columns("CM_PANNO").ColumnEdit = Repoletxtpoaadd1

                        .Columns("CM_TANNO").Caption = "Last Updated on"
                        .Columns("CM_TANNO").Width = 100
                        .Columns("CM_TANNO").ColumnEdit = Repoletxtpoaadd1

                        .Columns("CM_CTCNO").Caption = "Last Updated by"
                        .Columns("CM_CTCNO").Width = 100
                        .Columns("CM_CTCNO").ColumnEdit = Repoletxtpoaadd1

                        ' CM_EXNO gets no ColumnEdit here, so it keeps whatever editor the grid
                        ' assigns it by default.
                        .Columns("CM_EXNO").Caption = "Holding Pattern"
                        .Columns("CM_EXNO").Width = 100

                        .Columns("CM_EMAILID").Caption = "UCC of Representative"
                        .Columns("CM_EMAILID").Width = 100
                        .Columns("CM_EMAILID").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_ADD1").Caption = "Name of Representative"
                        .Columns("CM_ADD1").Width = 100
                        .Columns("CM_ADD1").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_ADD2").Caption = "PAN of Representative"
                        .Columns("CM_ADD2").Width = 100
                        .Columns("CM_ADD2").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_ADD3").Caption = "Validity Openning"
                        .Columns("CM_ADD3").Width = 100
                        .Columns("CM_ADD3").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_CMCNO1").Caption = "Validity Closure"
                        .Columns("CM_CMCNO1").Width = 100
                        .Columns("CM_CMCNO1").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_OCCDESC1").Caption = "Status"
                        .Columns("CM_OCCDESC1").Width = 100
                        .Columns("CM_OCCDESC1").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_TRDREFNM").Caption = "No of POAs"
                        .Columns("CM_TRDREFNM").Width = 100
                        .Columns("CM_TRDREFNM").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_EXG_NSDL").Caption = "Telephone no"
                        .Columns("CM_EXG_NSDL").Width = 100
                        .Columns("CM_EXG_NSDL").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_BRNCD").Caption = "Mobile no"
                        .Columns("CM_BRNCD").Width = 100
                        .Columns("CM_BRNCD").ColumnEdit = RepoletxtpoaMobileNo

                        .Columns("CM_FFCODE").Caption = "Email id"
                        .Columns("CM_FFCODE").Width = 100
                        .Columns("CM_FFCODE").ColumnEdit = RepoletxtpoaEmailAdd

                        ' These three address columns are looked up as Add1, Add2 and Add3 rather
                        ' than with the CM_ prefix. The data source must expose fields with
                        ' exactly these names, or the lookup fails for this case.
                        .Columns("Add1").Caption = "Address 1"
                        .Columns("Add1").Width = 100
                        .Columns("Add1").ColumnEdit = RepoletxtpoaEmailFreq

                        .Columns("Add2").Caption = "Address 2"
                        .Columns("Add2").Width = 100
                        .Columns("Add2").ColumnEdit = RepoletxtpoaSMSMODE

                        .Columns("Add3").Caption = "Address 3"
                        .Columns("Add3").Width = 100
                        .Columns("Add3").ColumnEdit = RepoletxtpoaClbit

                        .Columns("CM_CAPYN").Caption = "City"
                        .Columns("CM_CAPYN").Width = 100
                        .Columns("CM_CAPYN").ColumnEdit = RepoletxtCMCLCD

                        .Columns("CM_EXG_OTH").Caption = "Pin"
                        .Columns("CM_EXG_OTH").Width = 100
                        .Columns("CM_EXG_OTH").ColumnEdit = RepoletxtpoaCMCLCD

                        .Columns("CM_IDPROOF").Caption = "State"
                        .Columns("CM_IDPROOF").Width = 100
                        .Columns("CM_IDPROOF").ColumnEdit = RepoletxtpoaCMCLCD

                        .Columns("CM_AADSTR_DTL").Caption = "Country"
                        .Columns("CM_AADSTR_DTL").Width = 100
                        .Columns("CM_AADSTR_DTL").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_MIOBNO").Caption = "Occupation"
                        .Columns("CM_MIOBNO").Width = 100
                        .Columns("CM_MIOBNO").ColumnEdit = Repoletxtpoacommon

                        ' The "d" format string with FormatType DateTime renders the short date
                        ' pattern of the current culture. The same stored date can therefore
                        ' appear in a different order on machines with different regional
                        ' settings.
                        .Columns("CM_CHADD").Caption = "Date of POA Creation"
                        .Columns("CM_CHADD").Width = 100
                        .Columns("CM_CHADD").ColumnEdit = RepoletxtpoaDt
                        .Columns("CM_CHADD").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns("CM_CHADD").DisplayFormat.FormatString = "d"

                        .Columns("CM_OLDFFCODE").Caption = "Date of POA updation"
                        .Columns("CM_OLDFFCODE").Width = 100
                        .Columns("CM_OLDFFCODE").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_DOB").Caption = "POA signing location"
                        .Columns("CM_DOB").Width = 100
                        .Columns("CM_DOB").ColumnEdit = Repoletxtpoacommon

                        .Columns("CM_ID").Caption = "My Holding Pattern"
                        .Columns("CM_ID").Width = 100
                        .Columns("CM_ID").ColumnEdit = Repoletxtpoacommon

                        ' CM_NOMREL is configured like a visible column and then hidden, so its
                        ' caption and editor only take effect if it is made visible again.
                        .Columns("CM_NOMREL").Caption = "Effective Date of POA"
                        .Columns("CM_NOMREL").Width = 100
                        .Columns("CM_NOMREL").ColumnEdit = RepoletxtCMCLCD
                        .Columns("CM_NOMREL").Visible = False

                        .Columns("CM_BANKNM").Caption = "Date of uploading"
                        .Columns("CM_BANKNM").Width = 100
                        .Columns("CM_BANKNM").ColumnEdit = Repoletxtpoaaadhar

                        .Columns("CM_BNKACNO").Caption = "Branch of Bank"
                        .Columns("CM_BNKACNO").Width = 100
                        .Columns("CM_BNKACNO").ColumnEdit = Repoletxtpoacommon
                    End With


                Case "UTIS Telecalling Header"

                    ' Only captions change for this grid. Widths, editors and auto-width are left
                    ' as they already are.
                    With loUsrSpecDetails.GrvwTellecallingDet
                        ' Field names and captions differ in meaning here too: DATE is shown as
                        ' Starting Time, DAY as End Time and MOB as Name of Person.
                        .Columns("YMD").Caption = "Date"
                        .Columns("DATE").Caption = "Starting Time"
                        .Columns("DAY").Caption = "End Time"
                        .Columns("MOB").Caption = "Name of Person"

                        ' Editable False makes the whole view read-only, so none of its cells can
                        ' be edited, regardless of column options.
                        .OptionsBehavior.Editable = False
                    End With

            End Select
        Catch ex As Exception
            ' Errors from any case end up here, so a failure midway leaves that grid partly
            ' configured and does not propagate to the caller.
            ERRHandler(ex, Nothing)
        End Try
    End Sub
End Class
