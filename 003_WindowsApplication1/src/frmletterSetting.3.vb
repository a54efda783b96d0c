' Sets up the letter-settings form. On load it places the window, shows or hides tab pages by menu
' index and a global value, and gives the paragraph and footer editors one shared spell checker.
' It then prepares the files the settings live in. For most menu indexes it first creates empty
' per-firm files under the install path for every firm in the firm settings table, then runs the
' path and template writers in a fixed order. For menu indexes 19 and 21 it disables firm
' selection and applies the default settings instead. Afterwards a letter-setting file chosen by
' pnMenuIndex is ensured, and writeEmailBodyTemplate saves the email body editor into that same
' file as HTML. With Option Compare Text, string = and <> comparisons in this file ignore case.
Option Compare Text

Imports DevExpress.Tutorials
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit
Imports System.IO
Imports ED = CCMService.Entity
Imports CC = CCMService.Common

Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Decides which tab pages are visible and whether the per-firm setup runs: 14 shows the links
    ''' tab, 15 to 24 hide three tabs, and 19 or 21 skip the firm steps.
    ''' </summary>
    Private mnMenuIndex As Integer
    ''' <summary>
    ''' getfirm_DirName reads the firm settings XML through this object's getLettersetting; if it is
    ''' Nothing at that point the call throws and UNHError receives the exception.
    ''' </summary>
    Dim pobjTORVEDOR As TORVEDOR.clsUtility


#Region "SetupMenus"

    ''' <summary>
    ''' Runs the setup in a fixed order: visibility, spell checking, fillchrets, then either the
    ''' firm files and path writers or the default settings, then the letter-setting file, the
    ''' brochure download and loaddata. Any exception stops the remaining steps and goes to
    ''' UNHError, so the wait form is not hidden in that case.
    ''' </summary>
    Private Sub frmLetterSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Top = 0
            Me.Left = 0
            ' pcr_tab_page stays visible only when global value 16 equals this ccmvar entry; any
            ' other value hides it.
            If myPubVar.friGValue(16) <> myPubVar.ccmvar(85573) Then

                pcr_tab_page.PageVisible = False



            End If

            ' Indexes other than 14 and 15 to 24 leave the tab pages as the designer set them; for
            ' example, index 20 hides tbpaglinks, tabpagcomp and tabpagDP.
            Select Case mnMenuIndex

                Case 14
                    tbpaglinks.PageVisible = True

                Case 15 To 24
                    tbpaglinks.PageVisible = False
                    tabpagcomp.PageVisible = False
                    tabpagDP.PageVisible = False
            End Select

            ' The ISpell dictionary, the custom dictionary and the checker all use a culture built
            ' from the same ccmvar entry, so their word lists apply to one language.
            Dim myCulture As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(myPubVar.ccmvar(5603157))
            ' The ISpell dictionary takes a dictionary file and a grammar file, in that argument
            ' order, plus the alphabet file set next. Each path is the install path followed by a
            ' ccmvar entry.
            Dim myDictionary As SpellCheckerISpellDictionary = New SpellCheckerISpellDictionary(myPubVar.gsAPPLICATION_INSTALLPATH & myPubVar.ccmvar(5603168), myPubVar.gsAPPLICATION_INSTALLPATH & myPubVar.ccmvar(5603223), myCulture)
            myDictionary.AlphabetPath = myPubVar.gsAPPLICATION_INSTALLPATH & myPubVar.ccmvar(5603276)


            SpellChecker.Dictionaries.Add(myDictionary)

            ' This second, custom dictionary file is added beside the ISpell one, so a word listed
            ' in either is treated as correct.
            Dim CustomDictionary As SpellCheckerCustomDictionary = New SpellCheckerCustomDictionary(myPubVar.gsAPPLICATION_INSTALLPATH & myPubVar.ccmvar(5603343), myCulture)

            With SpellChecker
                .Dictionaries.Add(CustomDictionary)
                ' Misspellings are marked while the user types, underlined in magenta as set
                ' below; words in all upper case or in mixed case are never flagged.
                .SpellCheckMode = SpellCheckMode.AsYouType
                .OptionsSpelling.IgnoreUpperCaseWords = DevExpress.Utils.DefaultBoolean.True
                .OptionsSpelling.IgnoreMixedCaseWords = DevExpress.Utils.DefaultBoolean.True
                .Culture = New System.Globalization.CultureInfo(myPubVar.ccmvar(5603157))

                .CheckAsYouTypeOptions.Color = System.Drawing.Color.Magenta
            End With

            ' Both editors share this one checker and its dictionaries, so any change to the
            ' dictionaries affects both.
            rchtxtpara.SpellChecker = SpellChecker
            rchtxtFooter.SpellChecker = SpellChecker
            fillchrets()
            ' Only indexes 19 and 21 take the Else branch; for example, index 18 runs the firm
            ' files and writers, while index 21 skips them.
            If mnMenuIndex <> 19 And mnMenuIndex <> 21 Then
                leFirmName.ItemIndex = 0
                ' Each step sets the wait form's message before it runs, so the text shown belongs
                ' to the step in progress. getfirm_DirName runs first so the empty per-firm files
                ' exist before the later steps.
                WaitForm.Instance.SetLoadingMsg = myPubVar.ccmvar(5603408)
                getfirm_DirName() 'create files for firms

                WaitForm.Instance.SetLoadingMsg = myPubVar.ccmvar(5603445)
                get_FrimConfigPath()

                WaitForm.Instance.SetLoadingMsg = myPubVar.ccmvar(5603492)
                writingfirmletterpath()

                WaitForm.Instance.SetLoadingMsg = myPubVar.ccmvar(5603533)
                Write_EmailTemplatePath()

                WaitForm.Instance.SetLoadingMsg = myPubVar.ccmvar(5603574)
                Writecompany_DownloadPath()

                WaitForm.Instance.SetLoadingMsg = myPubVar.ccmvar(5603611)
                Writetitel_search()

                WaitForm.Instance.SetLoadingMsg = myPubVar.ccmvar(5603660)
                writeemailbody_attachment()
            Else
                ' With firm selection disabled, the Click handler of cmddefaultSetting runs in
                ' place of the firm steps.
                leFirmName.Enabled = False
                Me.cmddefaultSetting.PerformClick()
            End If


            ' Runs for every menu index once either branch completes; the file name depends on
            ' pnMenuIndex of the default form instance, not on mnMenuIndex.
            createLetterSettingFile()
            Writebrochure_download()
            Dim dwnpath As Object = loaddata()

            ' The wait form is hidden only here, after every step has succeeded.
            WaitForm.Instance.Visible = False

        Catch ex As Exception

            UNHError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Creates the files for each firm
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getfirm_DirName()


        ' For every non-blank firm name, one empty file is created per path prefix: install path,
        ' then the prefix entry, then the firm name, then an ending entry. Files that already
        ' exist are left untouched, so a repeated load never clears saved content.
        Dim xmllettersettings As String = ""
        Dim xsltName As String = ""
        Dim dtletterpath As New DataTable
        Dim firm_path As String = ""
        Dim firmname As String = ""
        Dim TitileSearchPath As String = ""

        Try

            ' The firm settings are read as XML and turned into a DataTable using the XSD and the
            ' first cFirmSetting entry; column 0 of each row is taken as the firm name.
            xmllettersettings = pobjTORVEDOR.getLettersetting(myPubVar.XMLFirmSettings, 1, "", 0, myPubVar.gsACTIVE_PAGE)
            dtletterpath = XMLtoDatatable(xmllettersettings, myPubVar.USER_LETTER_TITLE, myPubVar.XSDFirmSettings, myPubVar.cFirmSetting(0), xsltName, myPubVar.gsACTIVE_PAGE)

            ' An empty table creates nothing at all, including the two shared files further down.
            If dtletterpath.Rows.Count > 0 Then

                For i = 0 To dtletterpath.Rows.Count - 1

                    ' Trimming makes " Firm A " and "Firm A" map to the same file; names that are
                    ' blank or only whitespace are skipped.
                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        ' Example: for firm name "Firm A" the path is the install path, then the
                        ' ccmvar 5603693 entry, then "Firm A", then the ccmvar 1902398 entry as
                        ' the ending.
                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5603693) + firmname + myPubVar.ccmvar(1902398)

                        ' File.Create truncates an existing file, so this check keeps saved
                        ' content. Dispose closes the handle at once, so later code can open the
                        ' file.
                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                ' Each following loop repeats the same pattern over all rows; only the ccmvar
                ' prefix entry changes.
                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then
                        TitileSearchPath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5603736) + firmname + myPubVar.ccmvar(1902398)
                        If System.IO.File.Exists(TitileSearchPath) = False Then
                            System.IO.File.Create(TitileSearchPath).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then
                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5603779) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next
                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then
                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5603834) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5603889) + firmname + myPubVar.ccmvar(1902398)
                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next
                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then
                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5603944) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next
                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then
                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5603999) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next
                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then
                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604048) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next
                ' These two files are not tied to a firm: each path is the install path plus the
                ' entry alone.
                firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604097)

                If System.IO.File.Exists(firm_path) = False Then
                    System.IO.File.Create(firm_path).Dispose()

                End If
                firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604154)

                If System.IO.File.Exists(firm_path) = False Then
                    System.IO.File.Create(firm_path).Dispose()

                End If

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604211) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604268) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604325) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604382) + firmname + myPubVar.ccmvar(1902398)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        ' This loop and the three after it use the ccmvar 1926322 ending instead
                        ' of 1902398, so these per-firm files get a different suffix.
                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604439) + firmname + myPubVar.ccmvar(1926322)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604490) + firmname + myPubVar.ccmvar(1926322)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604539) + firmname + myPubVar.ccmvar(1926322)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next

                For i = 0 To dtletterpath.Rows.Count - 1

                    firmname = dtletterpath.Rows(i).Item(0).ToString.Trim 'get firm name 
                    If firmname <> "" Then

                        firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604580) + firmname + myPubVar.ccmvar(1926322)

                        If System.IO.File.Exists(firm_path) = False Then
                            System.IO.File.Create(firm_path).Dispose()
                        End If

                    End If
                Next
                ' The same two shared paths are checked again; the existence check makes this a
                ' no-op once the earlier block has created them.
                firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604097)

                If System.IO.File.Exists(firm_path) = False Then
                    System.IO.File.Create(firm_path).Dispose()
                End If

                firm_path = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(5604154)

                If System.IO.File.Exists(firm_path) = False Then
                    System.IO.File.Create(firm_path).Dispose()
                End If

            End If
        Catch ex As Exception
            ' A firm name with characters not allowed in a path makes File.Create throw; the
            ' remaining loops are skipped, and files already created stay on disk.
            UNHError(ex, Me)

        End Try

    End Sub


    ''' <summary>
    ''' Picks the letter-setting file by pnMenuIndex: 18, 19, 20 and 21 each have their own ccmvar
    ''' entry, and every other index uses 4901102. For example, index 20 gives the install path plus
    ''' the 4900934 entry. The file is created empty only when it is missing.
    ''' </summary>
    Private Sub createLetterSettingFile()
        Try
            Dim lettersettingpath As String = ""
            ' pnMenuIndex is read from the default instance My.Forms.frmLetterSetting; if this
            ' form was created with New, the value comes from that other instance.
            If My.Forms.frmLetterSetting.pnMenuIndex = 18 Then
                lettersettingpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4900780)

            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 19 Then
                lettersettingpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4900857)
            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 20 Then
                lettersettingpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4900934)
            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 21 Then
                lettersettingpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4901021)
            Else
                lettersettingpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4901102)
            End If
            If (System.IO.File.Exists(lettersettingpath)) = False Then
                System.IO.File.Create(lettersettingpath).Dispose()
            End If

        Catch ex As Exception
            UNHError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' writing the Emailbody templet to the letter setting path
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub writeEmailBodyTemplate()
        ' Uses the same index-to-path mapping as createLetterSettingFile, so the HTML written here
        ' lands in the file that method ensures.
        Try
            Dim letterpath As String = ""
            If My.Forms.frmLetterSetting.pnMenuIndex = 18 Then
                letterpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4900780)
            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 19 Then
                letterpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4900857)
            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 20 Then
                letterpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4900934)
            ElseIf My.Forms.frmLetterSetting.pnMenuIndex = 21 Then
                letterpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4901021)
            Else
                letterpath = myPubVar.gsAPPLICATION_INSTALLPATH + myPubVar.ccmvar(4901102)
            End If
            ' The created file is disposed at once, so no handle is still open when SaveDocument
            ' opens the path.
            If File.Exists(letterpath) = False Then

                File.Create(letterpath).Dispose()
            End If
            ' Writes the whole email body editor as HTML, replacing whatever the file held before.
            rchtxtEmailBody.SaveDocument(letterpath, DocumentFormat.Html)
        Catch ex As Exception
            UNHError(ex, Me)
        End Try
    End Sub

#End Region


End Class
