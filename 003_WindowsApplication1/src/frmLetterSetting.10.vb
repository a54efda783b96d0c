' Settings form for letters: construction raises a wait form, and Load lays out the tabs, builds
' an English spell checker shared by the paragraph and footer editors, and then loads the
' settings. The path taken depends on pnMenuIndex, so that property must be set before the form is
' shown. Closing the form always calls SetWorkingSet. Option Compare Text makes string comparisons
' here case-insensitive.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker
Imports System.Globalization

Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Private mbfirst As Boolean = False
    Private IsExiting As Boolean = False

    Private repochkclient As RepositoryItemCheckEdit = New RepositoryItemCheckEdit()
    Private repoccboExchEdit As RepositoryItemCheckedComboBoxEdit = New RepositoryItemCheckedComboBoxEdit()
    Private repoccboBookType As RepositoryItemCheckedComboBoxEdit = New RepositoryItemCheckedComboBoxEdit()

    Public Sub New()
        ' The wait form is raised before the controls are built, and Load lowers it only after
        ' every loading step has succeeded.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Load reads the backing field mnMenuIndex, so assigning this after Load has run changes
    ''' neither tab visibility nor the loading branch.
    ''' </summary>
    Public Property pnMenuIndex() As Integer
        Get
            Return mnMenuIndex
        End Get
        Set(ByVal value As Integer)
            mnMenuIndex = value
        End Set
    End Property
    Private Sub frmLetterSetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SetWorkingSet()
    End Sub
    Private Sub frmLetterSetting_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.Top = 0
            Me.Left = 0
            ' Any company code other than "0022" hides the PCR tab.
            If gCompanyinfo(16) <> "0022" Then
                pcr_tab_page.PageVisible = False
            End If
            ' Index 14 shows the links tab, and 15 through 24 hide the links, compliance and DP
            ' tabs. Other values keep the designer visibility. For example, 19 hides the three
            ' tabs and also takes the default-settings branch below.
            Select Case mnMenuIndex
                Case 14 'link setting /Email  Setting
                    tbpaglinks.PageVisible = True
                Case 15 To 24
                    tbpaglinks.PageVisible = False
                    tabpagcomp.PageVisible = False
                    tabpagDP.PageVisible = False
            End Select
            'Set the Spell Checker language to English.
            Dim cultureInfo As CultureInfo = New CultureInfo("en-us")
            'Create a main dictionary.
            Dim dictionaryUS As SpellCheckerISpellDictionary = New SpellCheckerISpellDictionary(gcApplPath & "\lettersetting\american.xlg", gcApplPath & "\lettersetting\english.aff", cultureInfo)
            'Set an alphabet to correctly work with special symbols (%, $, -, etc.).
            dictionaryUS.AlphabetPath = gcApplPath & "\lettersetting\EnglishAlphabet.txt"
            SpellChecker.Dictionaries.Add(dictionaryUS)
            'Create a custom dictionary. 
            Dim customDictionaryEN As SpellCheckerCustomDictionary = New SpellCheckerCustomDictionary(gcApplPath & "\lettersetting\CustomEnglish.dic", cultureInfo)
            'Add the custom dictionary to the Dictionaries collection of the current spell checker.
            With SpellChecker
                .Dictionaries.Add(customDictionaryEN)
                ' Upper-case and mixed-case words are checked rather than skipped, and errors are
                ' underlined in magenta while typing.
                .SpellCheckMode = DevExpress.XtraSpellChecker.SpellCheckMode.AsYouType
                .OptionsSpelling.IgnoreUpperCaseWords = DefaultBoolean.False
                .OptionsSpelling.IgnoreMixedCaseWords = DefaultBoolean.False
                .Culture = New CultureInfo("en-us")
                .CheckAsYouTypeOptions.Color = Color.Magenta
            End With

            ' Both editors share one checker instance, so its dictionaries and options apply to
            ' both.
            rchtxtpara.SpellChecker = SpellChecker
            rchtxtFooter.SpellChecker = SpellChecker
            gridsetting()
            ' Indexes 19 and 21 skip the per-firm loads. For example, 20 selects the first firm
            ' and runs all six loaders.
            If mnMenuIndex <> 19 And mnMenuIndex <> 21 Then
                leFirmName.ItemIndex = 0
                WaitForm.Instance.SetLoadingMsg = "CreatingMatterFile"
                createMatterFile()

                WaitForm.Instance.SetLoadingMsg = "LoadingParameterSetting"
                loadparaSetting()
                WaitForm.Instance.SetLoadingMsg = "LoadingFooterSetting"
                loadFooterSetting()
                WaitForm.Instance.SetLoadingMsg = "LoadingHeaderSetting"
                loadHeaderSetting()
                WaitForm.Instance.SetLoadingMsg = "LoadingLinkSetting"
                loadLinkSetting()
                WaitForm.Instance.SetLoadingMsg = "LoadingComplianceSetting"
                loadComplianceSetting()
                WaitForm.Instance.SetLoadingMsg = "LoadingDPSetting"
                loaddpSetting()
            Else
                leFirmName.Enabled = False
                ' This runs the default-setting button's Click handler as if the user had clicked
                ' it.
                cmddefaultSetting.PerformClick()
            End If
            ' Both branches reach this point, so the email body is created and loaded before
            ' loaddata.
            createEmailBody()
            loadEmailBody()
            loaddata()
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            ' An exception in any step skips every step after it and passes to CatchOperations.
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
