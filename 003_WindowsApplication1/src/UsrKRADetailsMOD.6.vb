' Translates a value chosen in any of three editors into a matching code and caption on a CDSL or
' NSDL details control, reached through oCurrUserContrlls.oCUser. One handler serves all three
' editors by reading the sender's properties through CallByName. It picks the target table from
' three things: which editor raised Validated, the user's account type and, for account types 4
' and 5, the text of ctxtfhkraentity. Every lookup and output is a StringTable key, so the mapping
' is a table of key pairs rather than literal values. Option Compare Text makes every = and Select
' Case string comparison here case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.ServiceModel
Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports System.Web
Imports System.Net.Mail
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraLayout
Imports TORVEDOR.MW
Imports System.Data.SqlClient

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after validation succeeds on each of the three editors. The sender is typed As Object
    ''' and read by late binding, so any control added to the Handles list must expose the two
    ''' properties named by StringTable keys 67378 and 71271, or CallByName raises a runtime error.
    ''' </summary>
    Private Sub CheckAnnualIncome(ByVal sender As Object, ByVal e As EventArgs) Handles lefhkraAnnualIncome.Validated, leshkraannualincome.Validated, lethkraannualincome.Validated
        ' An empty lsRecordKey leaves the Then branch empty, so nothing is mapped until a record
        ' key exists; every write below happens only in the Else branch.
        If oCurrUserContrlls.oCUser.lsRecordKey = "" Then
        Else
            ' A DBNull value ends the handler, so clearing an editor leaves the previously derived
            ' code and caption as they were. The value comes from the property named by key 67378,
            ' which every Select Case below also tests.
            If IsDBNull(CallByName(sender, StringTable.GetText(67378), CallType.Get)) Then Exit Sub
            ' Both conditions must hold to skip: gaSettings(16) differs from key 1389160 and
            ' gsModuleMode equals key 1149475. AndAlso means gsModuleMode is read only when the
            ' setting differs, so with the setting equal to key 1389160 the mapping runs in every
            ' module mode.
            If oCurrUserContrlls.gaSettings(16) <> StringTable.GetText(1389160) AndAlso oCurrUserContrlls.gsModuleMode = StringTable.GetText(1149475) Then Exit Sub
            ' The property named by key 71271 tells which editor raised the event. The three
            ' branches compare it to keys 1402566, 1404832 and 1446851, and a sender matching none
            ' of them changes nothing. CallByName is evaluated again for each ElseIf.
            If CallByName(sender, StringTable.GetText(71271), CallType.Get) = StringTable.GetText(1402566) Then
                ' For this editor the target depends on account type: 2 and 3 write the CDSL code,
                ' and 4 and 5 write the NSDL field. Any other account type falls through this
                ' Select, which has no Case Else, so nothing is written.
                Select Case oCurrUserContrlls.oCUser.lnAccounttype
                    Case 2, 3
                        ' This value-to-code table for CDSL appears three times in this handler,
                        ' identically. A change to one row must be made in all three copies to
                        ' keep the editors consistent. Each row sets EditValue first and then
                        ' Text, so the stored key and the shown caption are replaced together.
                        Select Case CallByName(sender, StringTable.GetText(67378), CallType.Get)
                            Case StringTable.GetText(70285)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(38015)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473354)
                            Case StringTable.GetText(70290)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260349)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473391)
                            Case StringTable.GetText(1472723)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260399)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473448)
                            Case StringTable.GetText(1472784)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233733)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473507)
                            Case StringTable.GetText(1472847)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233758)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473568)
                            Case StringTable.GetText(1472950)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233785)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1472968)
                            Case StringTable.GetText(1473033)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260494)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473038)
                            ' Any value not among the seven listed keys gets the default pair
                            ' 38878 / 1473102, as in every table in this handler. That includes an
                            ' unexpected or empty string.
                            Case Else
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(38878)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473102)
                        End Select
                    ' The NSDL target has two tables, chosen by ctxtfhkraentity.Text. If that text
                    ' matches neither key 135876 nor key 2134, account types 4 and 5 leave the
                    ' NSDL field unchanged.
                    Case 4, 5
                        If ctxtfhkraentity.Text = StringTable.GetText(135876) Then
                            ' This table is used when the entity text matches key 135876. It takes
                            ' the same input keys as the CDSL table but mostly its own outputs.
                            ' Only the first row's EditValue key (38015) and the default row
                            ' coincide with the CDSL table.
                            Select Case CallByName(sender, StringTable.GetText(67378), CallType.Get)
                                Case StringTable.GetText(70285)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(38015)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473140)
                                Case StringTable.GetText(70290)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1233532)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473174)
                                Case StringTable.GetText(1472723)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1233544)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473202)
                                Case StringTable.GetText(1472784)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1233547)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473221)
                                ' The last three input keys (1472847, 1472950, 1473033) all
                                ' collapse onto one output pair, 1233550 / 1473253, so in this
                                ' table those three selections cannot be told apart once written.
                                ' For example, a sender value equal to key 1473033 writes
                                ' EditValue key 1233550 and Text key 1473253.
                                Case StringTable.GetText(1472847)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1233550)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473253)
                                Case StringTable.GetText(1472950)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1233550)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473253)
                                Case StringTable.GetText(1473033)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1233550)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473253)
                                ' Same default pair as the CDSL table, so an unmatched value looks
                                ' the same on both targets.
                                Case Else
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(38878)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473102)
                            End Select
                        ElseIf ctxtfhkraentity.Text = StringTable.GetText(2134) Then
                            ' This table is used when the entity text matches key 2134. Its Text
                            ' keys for the first four rows equal those of the key-135876 table
                            ' (1473140, 1473174, 1473202, 1473221), but every EditValue key
                            ' differs. The same caption can therefore be stored under a different
                            ' code depending on the entity text.
                            Select Case CallByName(sender, StringTable.GetText(67378), CallType.Get)
                                Case StringTable.GetText(70285)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1260494)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473140)
                                Case StringTable.GetText(70290)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1260520)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473174)
                                Case StringTable.GetText(1472723)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1260525)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473202)
                                Case StringTable.GetText(1472784)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1260551)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473221)
                                ' Here only 1472847 and 1472950 share a pair (1260556 / 1473288),
                                ' while 1473033 gets its own pair, 1260584 / 1473319. As a worked
                                ' trace, account type 4 with entity text equal to key 2134 and a
                                ' sender value equal to key 1472950 writes EditValue key 1260556
                                ' and Text key 1473288.
                                Case StringTable.GetText(1472847)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1260556)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473288)
                                Case StringTable.GetText(1472950)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1260556)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473288)
                                Case StringTable.GetText(1473033)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(1260584)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473319)
                                ' Default pair 38878 / 1473102 again, matching the other tables.
                                Case Else
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.EditValue = StringTable.GetText(38878)
                                    oCurrUserContrlls.oCUser.loUsrNSDLDetails.lensdlannualincome.Text = StringTable.GetText(1473102)
                            End Select
                        End If
                End Select
            ElseIf CallByName(sender, StringTable.GetText(71271), CallType.Get) = StringTable.GetText(1404832) Then
                ' For the second editor only account types 2 and 3 write anything. Types 4, 5 and
                ' all others have no Case here, so this editor never touches the NSDL field.
                Select Case oCurrUserContrlls.oCUser.lnAccounttype
                    Case 2, 3
                        ' Same CDSL table as in the first branch; keep the rows identical when
                        ' editing either.
                        Select Case CallByName(sender, StringTable.GetText(67378), CallType.Get)
                            Case StringTable.GetText(70285)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(38015)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473354)
                            Case StringTable.GetText(70290)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260349)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473391)
                            Case StringTable.GetText(1472723)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260399)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473448)
                            Case StringTable.GetText(1472784)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233733)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473507)
                            Case StringTable.GetText(1472847)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233758)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473568)
                            Case StringTable.GetText(1472950)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233785)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1472968)
                            Case StringTable.GetText(1473033)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260494)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473038)
                            Case Else
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(38878)
                                oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473102)
                        End Select
                End Select
            ElseIf CallByName(sender, StringTable.GetText(71271), CallType.Get) = StringTable.GetText(1446851) Then
                ' The third editor writes the CDSL code without checking lnAccounttype, so it does
                ' so for every account type. That includes types 4 and 5, where the first editor
                ' would write the NSDL field instead.
                Select Case CallByName(sender, StringTable.GetText(67378), CallType.Get)
                    Case StringTable.GetText(70285)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(38015)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473354)
                    Case StringTable.GetText(70290)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260349)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473391)
                    Case StringTable.GetText(1472723)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260399)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473448)
                    Case StringTable.GetText(1472784)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233733)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473507)
                    Case StringTable.GetText(1472847)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233758)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473568)
                    Case StringTable.GetText(1472950)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1233785)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1472968)
                    Case StringTable.GetText(1473033)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(1260494)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473038)
                    ' Last default row. Once any branch has written, no later step in this handler
                    ' changes the values again.
                    Case Else
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.EditValue = StringTable.GetText(38878)
                        oCurrUserContrlls.oCUser.loUsrCDSLDetails.lecdslaicode.Text = StringTable.GetText(1473102)
                End Select
            End If
        End If
    End Sub
End Class
