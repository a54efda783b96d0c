' Supplies shared helpers for DevExpress WinForms screens: checking that a required editor is
' filled, enabling or clearing editors through a control tree, removing the last two system-menu
' entries, and validating email, mobile and PAN values, some of them through database functions.
' Two skin-menu builders add check buttons to a bar, and every button's click runs
' SkinItem_ItemClick. That handler applies the chosen look and saves it with
' GetSetting/SaveSetting in two keys of the Change_Skin section: SknNmnew holds the skin caption,
' and FormSkin, when non-empty, turns form and MDI skinning on. Each builder must add its items
' before its last loop, which looks for the saved caption among the bar manager's items and
' replays the click. Because of Option Compare Text, all these caption and setting comparisons
' with = ignore case.
Option Compare Text

#Region " Imports "

Imports System.Globalization
Imports System.Text.RegularExpressions
Imports DevExpress.UserSkins
Imports CCMService.Common

Imports DevExpress.XtraBars

#End Region

Partial Public Class LDcommonFunctions

#Region "Delecare"
    Public lcStringLine As String = "at \S+\.(\S+) in .*:line (\d+)"
    ''' <summary>
    ''' Section name passed to GetSetting/SaveSetting for every skin setting, so a change here loses
    ''' previously saved choices.
    ''' </summary>
    Public lcChangeSkin As String = "Change_Skin"
    ''' <summary>
    ''' Setting key for the caption of the last chosen skin.
    ''' </summary>
    Public lcSknNmnew As String = "SknNmnew"
    ''' <summary>
    ''' These three captions are also compared with the clicked caption to select a paint style
    ''' rather than a skin.
    ''' </summary>
    Public lcOffice2003 As String = "Office 2003"
    Public lcStyle3D As String = "Style 3D"
    Public lcUltraFlat As String = "Ultra Flat"
    ''' <summary>
    ''' Setting key whose non-empty value means form and MDI title-bar skinning is on. The Default
    ''' button toggles it between "Yes" and "".
    ''' </summary>
    Public lcFormSkin As String = "FormSkin"

    ''' <summary>
    ''' Flags for RemoveMenu. MF_BYPOSITION makes nPosition a zero-based index rather than a command
    ''' id.
    ''' </summary>
    Const MF_BYPOSITION As Integer = &H400
    Const MF_REMOVE As Integer = &H1000
    Const MF_DISABLED As Integer = &H2
    ''' <summary>
    ''' Prefixed to the method name in the error text written to pStrError.
    ''' </summary>
    Private lcFrmName As String = "LDcommonFunctions"
    ''' <summary>
    ''' Status of the last validation or recursion call: "SUCCESS" after a passing
    ''' LD_ValiDate_Control, or an "Error- ..." message written by a catch block.
    ''' </summary>
    Private pStrError As String
    Private lcCheckValue As Boolean
#End Region

    Private Declare Function RemoveMenu Lib "user32" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As IntPtr
    ''' <summary>
    ''' With bRevert False, GetSystemMenu returns the window's own system menu so that RemoveMenu
    ''' can change it.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "user32" (ByVal hwnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
    Private Declare Function GetMenuItemCount Lib "user32" (ByVal hMenu As IntPtr) As Integer
    Private Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As IntPtr) As Boolean

    'Function used for Validate Master Controls
    Public Function LD_ValiDate_Control(ByRef p_Control As Control, ByRef p_ValidationControl As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider, Optional ByVal p_Message As String = "") As Boolean
        Dim lcDxres As DialogResult
        Try
            ' Whitespace-only text counts as empty. With a message, only a message box is shown,
            ' and no error icon or focus change happens. Without one, the error icon is set and
            ' focus moves to the control. Either way the result is False. If an exception reaches
            ' the catch, the function ends without Return and so yields Boolean's default, False.
            If p_Control.Text.Trim() = "" Then
                ' A Select Case with only Case Else always runs its body.
                Select Case True
                    Case Else
                        If p_Message <> "" Then
                            lcDxres = DevExpress.XtraEditors.XtraMessageBox.Show(p_Message, "", MessageBoxButtons.OK)
                            Return False
                        End If
                        p_ValidationControl.SetError(p_Control, "Enter Proper Value")
                        Dim lcReturnValue As Boolean = p_Control.Focus()
                        Return False
                End Select
            End If
            p_ValidationControl.SetError(p_Control, "")
            pStrError = "SUCCESS"
            Return True
        Catch ex As Exception
            ProcessException(ex, Me)
        End Try
    End Function
    'Function used for to Enable Control
    Public Sub LD_EnableChange(e As Object, p_Enable As Boolean)
        Try
            ' e is late-bound, so Enabled is set through reflection. Only the listed editor types
            ' are switched, and containers are recursed into without being switched themselves.
            If TypeOf e Is DevExpress.XtraEditors.TextEdit Then
                e.Enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.DateEdit Then
                Select Case True
                    Case Else
                        e.Enabled = p_Enable
                End Select
            ElseIf TypeOf e Is DevExpress.XtraEditors.CheckEdit Then
                e.Enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.LookUpEdit Then
                e.Enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.ToggleSwitch Then
                e.Enabled = p_Enable
            ElseIf TypeOf e Is DevExpress.XtraEditors.RadioGroup Then
                e.Enabled = p_Enable
            ElseIf TypeOf e Is DataTable Or TypeOf e Is DataSet Or TypeOf e Is DataRow Then
            Else
                ' An object with no Controls member throws here, and the catch records the error.
                ' Each recursive call has its own catch, so a failing child does not stop its
                ' siblings from being processed.
                For Each ObjGetControl In e.Controls
                    LD_EnableChange(ObjGetControl, p_Enable)
                Next
            End If
        Catch ex As Exception
            Dim matches As Match = Regex.Match(ex.StackTrace, lcStringLine, RegexOptions.None, TimeSpan.FromSeconds(1))
            Dim lnNumber As Integer
            If matches.Success Then
                If (matches.Index > 0) Then
                    lnNumber = CInt(matches.Groups(2).Value)
                End If
            End If
            ' The form name and method name are joined without a separator, for example
            ' "LDcommonFunctionsLD_EnableChange".
            pStrError = "Error- " & ex.Message & " in " & lcFrmName & System.Reflection.MethodBase.GetCurrentMethod().Name & " at Line No. " & lnNumber
        End Try
    End Sub
    'Function Clear Control Values
    Public Sub LD_ClearControls(e As Object)
        Try
            ' The type checks are separate Ifs, not ElseIf, so an object matching several types
            ' gets every matching reset, and a matched editor is still recursed into.
            If TypeOf e Is DevExpress.XtraEditors.TextEdit Then
                e.Text = ""
            End If
            If TypeOf e Is DevExpress.XtraEditors.LookUpEdit Then
                Select Case True
                    Case Else
                        e.EditValue = ""
                End Select

            End If
            If TypeOf e Is DevExpress.XtraEditors.CheckedComboBoxEdit Then
                ' For CheckedComboBoxEdit, SetEditValue("") clears all checked items.
                e.SetEditValue("")
            End If
            If TypeOf e Is DevExpress.XtraEditors.DateEdit Then
                ' A DateEdit is cleared to Nothing rather than "", so it shows no date.
                e.EditValue = Nothing
            End If
            ' For a GroupControl, Text is the caption, so its header is blanked.
            If TypeOf e Is DevExpress.XtraEditors.GroupControl Then
                e.Text = ""
            End If
            ' A late-bound object with no Controls member throws here instead of returning
            ' Nothing. The catch then records the error, and any reset already done to that object
            ' stays.
            If e.Controls IsNot Nothing Then
                For Each ObjGetControl In e.Controls
                    LD_ClearControls(ObjGetControl)
                Next
            End If
        Catch ex As Exception
            Dim matches As Match = Regex.Match(ex.StackTrace, lcStringLine, RegexOptions.None, TimeSpan.FromSeconds(1))
            Dim lnNumber As Integer
            If matches.Success Then
                If (matches.Index > 0) Then
                    lnNumber = CInt(matches.Groups(2).Value)
                End If
            End If
            pStrError = "Error- " & ex.Message & " in " & lcFrmName & System.Reflection.MethodBase.GetCurrentMethod().Name & " at Line No. " & lnNumber
        End Try
    End Sub

    'Function used for Fill Master list box 
    Public Sub LD_Filllist(e As Object, ByVal p_LstBox As DevExpress.XtraEditors.ListBoxControl, ByVal p_LcSqry As String)
    End Sub
    'Function Create Menu Strip for The Form
    Public Sub LDSkinMN(pMnMenu As Bar, pBrMngr As BarManager, Optional pFntNm As String = "Tahoma", Optional pFontSize As Integer = 8)

        Try

            ' Sets both the normal and the disabled font, so buttons keep the same font when
            ' disabled.
            Dim applyFont = New Action(Of BarButtonItem)(Sub(pItem As BarButtonItem)
                                                             pItem.Appearance.Font = New Font(pFntNm, pFontSize)
                                                             pItem.Appearance.Options.UseFont = True
                                                             pItem.AppearanceDisabled.Font = New Font(pFntNm, pFontSize)
                                                             pItem.AppearanceDisabled.Options.UseFont = True
                                                         End Sub)

            ' Each skin button is a check button in group 2, so checking one clears the others. It
            ' starts checked when its caption equals the saved SknNmnew value.
            Dim createButton = New Func(Of String, Integer, BarButtonItem)(Function(cCaption As String, nGroupIndex As Integer)
                                                                               Dim btnSkin As New BarButtonItem() With {.Caption = cCaption, .ButtonStyle = BarButtonStyle.Check, .GroupIndex = nGroupIndex}
                                                                               applyFont(btnSkin)
                                                                               If GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "") = cCaption Then
                                                                                   btnSkin.Down = True
                                                                               End If
                                                                               AddHandler btnSkin.ItemClick, AddressOf SkinItem_ItemClick
                                                                               Return btnSkin
                                                                           End Function)

            Dim SkinMenu As New BarSubItem()
            SkinMenu.Caption = "Change_Skin"
            SkinMenu.Name = "SkinMenu"
            SkinMenu.Appearance.Font = New Font(pFntNm, pFontSize)

            Dim lnkSkinMenu As BarItemLink = pMnMenu.AddItem(SkinMenu)

            Dim wSkn As New BarButtonItem()
            wSkn.Caption = "Default"
            wSkn.ButtonStyle = BarButtonStyle.Check
            wSkn.GroupIndex = 0
            ' Default is not a skin. It is checked when FormSkin is non-empty, and clicking it
            ' toggles form skinning (see SkinItem_ItemClick).
            wSkn.Down = Not GetSetting(Application.ProductName, lcChangeSkin, lcFormSkin, "") = ""
            applyFont(wSkn)

            If wSkn.Down Then
                DevExpress.Skins.SkinManager.EnableFormSkins()
                DevExpress.Skins.SkinManager.EnableMdiFormSkins()
            End If
            AddHandler wSkn.ItemClick, AddressOf SkinItem_ItemClick

            SkinMenu.AddItem(wSkn)

            ' These five fixed entries follow Default, so ItemLinks(1) is "Flat".
            For Each skin As String In New String() {"Flat", lcUltraFlat, lcStyle3D, lcOffice2003, "Visual Studio 2013 Dark"}
                SkinMenu.AddItem(createButton(skin, 2))
            Next skin

            ' Adds a submenu titled cHdr, with a button for every registered skin whose 1-based
            ' position in SkinManager.Default.Skins is greater than cPos. With cPos 0, every skin
            ' is listed.
            Dim appendSeparator = New Action(Of String, Long)(Sub(cHdr As String, cPos As Long)
                                                                  Dim sHeader = New BarSubItem()
                                                                  sHeader.Caption = cHdr
                                                                  sHeader.Appearance.Font = New Font(pFntNm, pFontSize)
                                                                  sHeader.Appearance.Options.UseFont = True

                                                                  Dim lnkHeader As BarItemLink = SkinMenu.AddItem(sHeader)
                                                                  Dim nSkinIndex As Long = 0
                                                                  For Each cnt As DevExpress.Skins.SkinContainer In DevExpress.Skins.SkinManager.Default.Skins
                                                                      nSkinIndex += 1
                                                                      If nSkinIndex > cPos Then
                                                                          Dim lnkSkin As BarItemLink = sHeader.AddItem(createButton(cnt.SkinName, 2))
                                                                      End If
                                                                  Next
                                                              End Sub)


            appendSeparator("Custom Skins", 0)
            ' At this point the links are Default, the five fixed skins and the "Custom Skins"
            ' header, so the count is 7. "Predefined Skins" therefore lists the registered skins
            ' from position 8 onward.
            Dim customItemOffset As Long = SkinMenu.ItemLinks.Count
            appendSeparator("Predefined Skins", customItemOffset)


            ' Skins added by BonusSkins.Register appear only in submenus built after this call.
            ' The first two submenus are filled before it. "Additional Skins" lists only those
            ' added skins, past the number registered before the call.
            Dim standardSkinCount As Long = DevExpress.Skins.SkinManager.Default.Skins.Count
            BonusSkins.Register()
            appendSeparator("Additional Skins", standardSkinCount)

            ' Draws a separator between Default and the skin entries.
            SkinMenu.ItemLinks(1).BeginGroup = True

            Dim cSknSetting As String = GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "")

            ' Replays the saved choice through the click handler, which reapplies it and saves it
            ' again. A skin listed in several submenus has several items with the same caption,
            ' and only the first match is used.
            For i = 0 To pBrMngr.Items.Count - 1
                If pBrMngr.Items(i).Caption = cSknSetting Then

                    Dim e As New ItemClickEventArgs(pBrMngr.Items(i), pBrMngr.Items(i).Links.GetRecentLink(0))
                    SkinItem_ItemClick(Me, e)
                    Exit For
                End If
            Next


        Catch ex As Exception
            ProcessException(ex, Me)
        End Try
    End Sub

    Private Sub SkinItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        Try


            ' The link's caption, not the item's name, decides which skin is applied.
            Dim cSkinName As String = e.Link.Caption


            If cSkinName.Trim() = "" Then
                Return
            End If

            ' Resets the look-and-feel style before the new skin or paint style is applied, so
            ' nothing from the previous choice carries over.
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetDefaultStyle()


            ' Default only toggles FormSkin. An empty value turns form skins on and saves "Yes",
            ' and anything else turns them off and saves "". It then reapplies the saved skin
            ' caption, so the line at the end saves that same caption back and SknNmnew never
            ' becomes "Default".
            If cSkinName = "Default" Then
                If GetSetting(Application.ProductName, lcChangeSkin, lcFormSkin, "") = "" Then
                    DevExpress.Skins.SkinManager.EnableFormSkins()
                    DevExpress.Skins.SkinManager.EnableMdiFormSkins()
                    SaveSetting(Application.ProductName, lcChangeSkin, lcFormSkin, "Yes")
                Else
                    DevExpress.Skins.SkinManager.DisableFormSkins()
                    DevExpress.Skins.SkinManager.DisableMdiFormSkins()
                    SaveSetting(Application.ProductName, lcChangeSkin, lcFormSkin, "")
                End If
                cSkinName = GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "")
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = cSkinName
                ApplyPaintStyle(cSkinName)

            Else

                ' The four classic captions are first set as SkinName too, then overridden by
                ' their paint style below.
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = cSkinName


                If cSkinName = "Flat" Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetFlatStyle()
                End If
                If cSkinName = lcStyle3D Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle3D()
                End If
                If cSkinName = lcUltraFlat Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetUltraFlatStyle()
                End If
                If cSkinName = lcOffice2003 Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetOffice2003Style()
                End If

                ' For a normal skin click, form skinning follows the stored FormSkin value and is
                ' never toggled.
                If GetSetting(Application.ProductName, lcChangeSkin, lcFormSkin, "") <> "" Then
                    DevExpress.Skins.SkinManager.EnableFormSkins()
                    DevExpress.Skins.SkinManager.EnableMdiFormSkins()
                Else
                    DevExpress.Skins.SkinManager.DisableFormSkins()
                    DevExpress.Skins.SkinManager.DisableMdiFormSkins()
                End If
            End If

            ' Saved after every non-blank click, including the replay calls from the menu
            ' builders.
            SaveSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, cSkinName)

        Catch ex As Exception
            ProcessException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the four classic captions to their paint styles. Any other name leaves the skin that
    ''' was set by SkinName in effect.
    ''' </summary>
    Private Sub ApplyPaintStyle(ByVal cStyleName As String)
        If cStyleName = "Flat" Then
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetFlatStyle()
        ElseIf cStyleName = lcStyle3D Then
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetStyle3D()
        ElseIf cStyleName = lcUltraFlat Then
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetUltraFlatStyle()
        ElseIf cStyleName = lcOffice2003 Then
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetOffice2003Style()
        End If
    End Sub

    'Function used for Remove the Close items from the System Menu
    Public Sub LD_DisableCloseButton(ByVal hwnd As IntPtr)
        Try
            ' Removes the last two system-menu entries by position. The last one goes first, so
            ' the second index is still valid afterwards. In the standard menu these are Close and
            ' the separator above it, and removing Close also disables the title-bar X.
            Dim hSysMenu As IntPtr = GetSystemMenu(hwnd, False)
            Dim cMenu As Integer = GetMenuItemCount(hSysMenu)
            Dim rtn As IntPtr = RemoveMenu(hSysMenu, cMenu - 1, MF_REMOVE Or MF_BYPOSITION)
            Dim rthd As IntPtr = RemoveMenu(hSysMenu, cMenu - 2, MF_REMOVE Or MF_BYPOSITION)
            ' Redraws the window's menu bar.
            Dim redraw As Boolean = DrawMenuBar(hwnd)
        Catch ex As Exception

            ProcessException(ex, Me)

        End Try
    End Sub
    'Function used for Validate Email ID
    Public Function LD_EmailCheck(ByVal p_EmailAddress As String, Optional lbdomaincheck As Boolean = False) As Boolean
        Dim match As Match = Regex.Match(p_EmailAddress _
       , "^[\w-]+(?:\.[\w-]+)*@(?![\w-]+\.gov)(?:[\w-]+\.)+[a-zA-Z]{2,18}$" _
              , RegexOptions.None, TimeSpan.FromSeconds(1))

        ' Without lbdomaincheck, only the regex result is returned and no message is shown.
        If lbdomaincheck Then
            If match.Success Then
                If DomainCheckFlag = "Yes" Then
                    Dim cDomain As String = ""
                    Dim ds As String = ""
                    Dim lnIndex As Integer = InStr(p_EmailAddress, "@", CompareMethod.Text)
                    Dim lnLength = p_EmailAddress.Trim.Length - lnIndex
                    Dim cStrAfterSpecial As String = p_EmailAddress.Trim.Substring(lnIndex, lnLength)
                    ' The domain is upper-cased and its quotes are doubled before being embedded
                    ' in the SQL string literal.
                    cDomain = "select lder_lddb.ld_fn_check_email_domain('" & cStrAfterSpecial.ToUpper.Replace("'", "''") & "')  from dual"
                    ' When DbSecurityFlag is "Y", an audit value and an Rnd value are appended,
                    ' and the query is logged before and after EncryptSql.
                    If DbSecurityFlag = "Y" Then
                        AuditJson_Value = Rnd()
                        cDomain = cDomain + CommonCryptoEngine.AuditGvalue + AuditJson_Value
                        Logger.WriteLog(LogCategory.Activity, "Query Before Certifcate: " + cDomain)
                        cDomain = CommonCryptoEngine.EncryptSql(cDomain, CommonCryptoEngine.OraKey)
                        Logger.WriteLog(LogCategory.Activity, "Query After Certifcate: " + cDomain)
                    End If

                    Dim lcRowValidate As New clsValidate
                    ds = lcRowValidate.GetRecord(cDomain, DbSecurityFlag)
                    ' An empty result means an invalid address, "Y" means a rejected domain, and
                    ' any other value means the address is accepted.
                    If ds = "" Then
                        Dim lcDxres = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid mail id ", "ERROR")
                        Return False
                    ElseIf ds = "Y" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Domain ", "ERROR")
                        Return False
                    Else
                        Return True
                    End If
                Else
                    Return match.Success
                End If
            Else
                ' This message mentions .Gov whatever part of the pattern failed.
                Dim lcDxres = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid mail id. mail id can't be .Gov  ", "ERROR")
                Return match.Success
            End If
        Else
            Return match.Success
        End If

    End Function
    'Function used for Validate 10 digit Mobile number
    Public Function LD_MobileCheck(ByVal p_Mobilenumber As String) As Boolean
        Dim cStrSql As String = ""
        Dim cStrStatus As String = ""
        Dim lcClsValidate As New clsValidate
        Dim lnMobile As Long
        ' NumberStyles.Integer allows surrounding whitespace and a leading sign. Any non-integer
        ' text, or a value too large for Long, is rejected here.
        If Not Long.TryParse(p_Mobilenumber, NumberStyles.Integer, CultureInfo.InvariantCulture, lnMobile) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Mobile number", "Status")
            Return False
        End If
        ' Rejects text made of one repeated character. For "9999999999", removing every "9" leaves
        ' nothing, so it fails.
        If Replace(p_Mobilenumber, p_Mobilenumber.Substring(0, 1), "").Trim.Length() = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Mobile number", "Status")
            Return False
        End If
        Try
            cStrSql = ""
            cStrStatus = ""
            lcClsValidate = New clsValidate()

            ' The SQL is built from the parsed number, not the raw text, so whitespace, a plus
            ' sign and leading zeros are dropped. For example, " 09876543210" becomes 9876543210.
            Dim cMobile As String = lnMobile.ToString(CultureInfo.InvariantCulture)
            ' The WHERE clause returns a row only for 10-digit values from 6000000000 to
            ' 9999999999.
            cStrSql = "select lder_lddb.ld_fn_check_mobile(" & cMobile & ")  from dual where " & cMobile & " between  6000000000 and 9999999999"
            If DbSecurityFlag = "Y" Then
                AuditJson_Value = Rnd()
                cStrSql = cStrSql + CommonCryptoEngine.AuditGvalue + AuditJson_Value
                Logger.WriteLog(LogCategory.Activity, "Query Before Certifcate: " + cStrSql)
                cStrSql = CommonCryptoEngine.EncryptSql(cStrSql, CommonCryptoEngine.OraKey)
                Logger.WriteLog(LogCategory.Activity, "Query After Certifcate: " + cStrSql)
            End If

            cStrStatus = lcClsValidate.GetRecord(cStrSql, DbSecurityFlag)

            ' A zero or empty status fails. A non-numeric status makes Convert.ToInt32 throw, and
            ' the catch below passes it, like a database error, to ProcessException and returns
            ' False.
            If cStrStatus = "" OrElse Convert.ToInt32(cStrStatus) = 0 Then
                Dim lcDxres = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Mobile number", "Status")
                Return False
            End If

        Catch ex As Exception

            ProcessException(ex, Me)
            Return False
        End Try

        Return True
    End Function
    'Function used for Validate PAN number using Regex
    Public Shared Function LD_PANCheck(ByVal p_PANNumber As String) As Boolean
        ' Requires exactly five letters, four digits and one letter, 10 characters in all, with
        ' letters in either case. "{1}?" is a lazy quantifier but still matches exactly one, so
        ' "ABCDE1234F" passes and "ABCDE1234" fails.
        Dim match As Match = Regex.Match(p_PANNumber _
       , "^([a-zA-Z]){5}([0-9]){4}([a-zA-Z]){1}?$" _
              , RegexOptions.None, TimeSpan.FromSeconds(1))
        Return match.Success
    End Function
    'Function Create system menu strip
    Public Sub LDCrtSknMnNew(pmnmenu As Bar, pBrMngr As BarManager, Optional pFntNm As String = "Tahoma", Optional pFontSize As Single = 7.8F)
        ' Another menu builder. It adds Default, a "Custom Skins" drop-down holding a skin
        ' gallery, a hidden item, and the same five fixed skin buttons. It uses a Single font size
        ' instead of an Integer.
        Try
            Dim SkinMenu As New DevExpress.XtraBars.BarSubItem()
            SkinMenu.Caption = "Change_Skin"
            SkinMenu.Name = "SkinMenu"
            SkinMenu.Appearance.Font = New Font(pFntNm, pFontSize)
            Dim li_Skinname As BarItemLink = pmnmenu.AddItem(SkinMenu)
            Dim wSkn As New BarButtonItem()
            wSkn.Caption = "Default"
            wSkn.ButtonStyle = BarButtonStyle.Check
            wSkn.GroupIndex = 0
            Dim cSknSetting As String
            wSkn.Down = False

            wSkn.Appearance.Font = New Font(pFntNm, pFontSize)
            wSkn.Appearance.Options.UseFont = True

            wSkn.AppearanceDisabled.Font = New Font(pFntNm, pFontSize)
            wSkn.AppearanceDisabled.Options.UseFont = True

            If GetSetting(Application.ProductName, lcChangeSkin, lcFormSkin, "") <> "" Then
                wSkn.Down = True
                DevExpress.Skins.SkinManager.EnableFormSkins()
                DevExpress.Skins.SkinManager.EnableMdiFormSkins()
            End If
            AddHandler wSkn.ItemClick, AddressOf SkinItem_ItemClick
            Dim lnk_wSkn As BarItemLink = SkinMenu.AddItem(wSkn)
            ' Bonus skins are registered before the gallery is filled, so the gallery includes
            ' them.
            DevExpress.UserSkins.BonusSkins.Register()
            Dim wSkns As New DevExpress.XtraBars.Ribbon.GalleryDropDown()
            AddHandler wSkns.Gallery.ItemClick, AddressOf SkinGallery_ItemClick
            wSkns.Ribbon = New DevExpress.XtraBars.Ribbon.RibbonControl()
            DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGalleryDropDown(wSkns, True)

            Dim wSknsSub As DevExpress.XtraBars.BarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            wSknsSub.Caption = "Custom Skins"
            wSknsSub.Name = "iRibbonSkins"
            wSknsSub.ActAsDropDown = True
            wSknsSub.ButtonStyle = BarButtonStyle.DropDown
            wSknsSub.DropDownControl = wSkns
            Dim wCustomSkins As BarItemLink = SkinMenu.AddItem(wSknsSub)
            ' This item has the same caption as the drop-down but is never visible. It still takes
            ' a link position and is in check group 2.
            Dim standardSkinsHeader As BarButtonItem = New BarButtonItem()
            standardSkinsHeader.Caption = "Custom Skins"
            standardSkinsHeader.Name = "header"
            standardSkinsHeader.ButtonStyle = BarButtonStyle.Check
            standardSkinsHeader.GroupIndex = 2

            standardSkinsHeader.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            ' wSknsSub is reused for each following button, and the drop-down added above stays in
            ' SkinMenu.
            wSknsSub = standardSkinsHeader

            SkinMenu.AddItem(wSknsSub)
            Dim wSkntst As BarButtonItem = New BarButtonItem()
            wSkntst.Caption = "Flat"
            wSkntst.ButtonStyle = BarButtonStyle.Check
            wSkntst.GroupIndex = 2
            wSknsSub = wSkntst
            wSknsSub.Appearance.Font = New Font(pFntNm, pFontSize)
            wSknsSub.Appearance.Options.UseFont = True
            wSknsSub.AppearanceDisabled.Font = New Font(pFntNm, pFontSize)
            wSknsSub.AppearanceDisabled.Options.UseFont = True

            If GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "") = "Flat" Then
                wSknsSub.Down = True
            End If

            AddHandler wSknsSub.ItemClick, AddressOf SkinItem_ItemClick
            Dim lnk_wSkns As BarItemLink = SkinMenu.AddItem(wSknsSub)

            Dim wSkntst1 As BarButtonItem = New BarButtonItem()
            wSkntst1.Caption = lcUltraFlat
            wSkntst1.ButtonStyle = BarButtonStyle.Check
            wSkntst1.GroupIndex = 2
            wSknsSub = wSkntst1
            wSknsSub.Appearance.Font = New Font(pFntNm, pFontSize)
            wSknsSub.Appearance.Options.UseFont = True
            wSknsSub.AppearanceDisabled.Font = New Font(pFntNm, pFontSize)
            wSknsSub.AppearanceDisabled.Options.UseFont = True

            If GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "") = lcUltraFlat Then
                wSknsSub.Down = True
            End If

            AddHandler wSknsSub.ItemClick, AddressOf SkinItem_ItemClick
            Dim lnk_wSkntst1 As BarItemLink = SkinMenu.AddItem(wSknsSub)

            Dim wSkntst2 As BarButtonItem = New BarButtonItem()
            wSkntst2.Caption = lcStyle3D
            wSkntst2.ButtonStyle = BarButtonStyle.Check
            wSkntst2.GroupIndex = 2
            wSknsSub = wSkntst2
            wSknsSub.Appearance.Font = New Font(pFntNm, pFontSize)
            wSknsSub.Appearance.Options.UseFont = True
            wSknsSub.AppearanceDisabled.Font = New Font(pFntNm, pFontSize)
            wSknsSub.AppearanceDisabled.Options.UseFont = True

            If GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "") = lcStyle3D Then
                wSknsSub.Down = True
            End If
            AddHandler wSknsSub.ItemClick, AddressOf SkinItem_ItemClick
            Dim lnk_wSkntst2 As BarItemLink = SkinMenu.AddItem(wSknsSub)

            Dim wSkntst3 As BarButtonItem = New BarButtonItem()
            wSkntst3.Caption = lcOffice2003
            wSkntst3.ButtonStyle = BarButtonStyle.Check
            wSkntst3.GroupIndex = 2
            wSknsSub = wSkntst3
            wSknsSub.Appearance.Font = New Font(pFntNm, pFontSize)
            wSknsSub.Appearance.Options.UseFont = True
            wSknsSub.AppearanceDisabled.Font = New Font(pFntNm, pFontSize)
            wSknsSub.AppearanceDisabled.Options.UseFont = True

            If GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "") = lcOffice2003 Then
                wSknsSub.Down = True
            End If
            AddHandler wSknsSub.ItemClick, AddressOf SkinItem_ItemClick
            Dim lnk_wSkntst3 As BarItemLink = SkinMenu.AddItem(wSknsSub)

            Dim wSkntst4 As BarButtonItem = New BarButtonItem()
            wSkntst4.Caption = "Visual Studio 2013 Dark"
            wSkntst4.ButtonStyle = BarButtonStyle.Check
            wSkntst4.GroupIndex = 2
            wSknsSub = wSkntst4
            wSknsSub.Appearance.Font = New Font(pFntNm, pFontSize)
            wSknsSub.Appearance.Options.UseFont = True
            wSknsSub.AppearanceDisabled.Font = New Font(pFntNm, pFontSize)
            wSknsSub.AppearanceDisabled.Options.UseFont = True

            If GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "") = "Visual Studio 2013 Dark" Then
                wSknsSub.Down = True
            End If

            AddHandler wSknsSub.ItemClick, AddressOf SkinItem_ItemClick
            Dim lnk_wSkntst4 As BarItemLink = SkinMenu.AddItem(wSknsSub)

            ' Here ItemLinks(1) is the gallery drop-down, so the separator falls just after
            ' Default.
            SkinMenu.ItemLinks(1).BeginGroup = True

            cSknSetting = GetSetting(Application.ProductName, lcChangeSkin, lcSknNmnew, "")
            Dim cShowCustom As Boolean
            For i As Integer = 0 To pBrMngr.Items.Count - 1
                If pBrMngr.Items(i).Caption = cSknSetting Then
                    cShowCustom = True
                    Dim e As ItemClickEventArgs
                    e = New ItemClickEventArgs(pBrMngr.Items(i), pBrMngr.Items(i).Links.GetRecentLink(0))
                    SkinItem_ItemClick(Me, e)

                    Exit For
                End If
            Next

            ' When no bar item carries the saved caption, the name is only set as SkinName. Form
            ' skinning, the paint style and the saved setting are left as they are.
            If Not cShowCustom Then
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = cSknSetting

            End If
        Catch ex As Exception
            ProcessException(ex, Me)
        End Try
    End Sub

End Class
