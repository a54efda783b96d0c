' Option Compare Text makes every = string test in this file case-insensitive, so typing "s/o"
' matches "S/O". The code fills three relationship lookup editors from the lookup_data table and
' copies the chosen relationship from two of them into matching editors on another control. When
' any of the three editors first gets a window handle, the handle-created handler loads rows for
' the LUMASRELN table into it, but only if the editor has no source yet. The two Validated
' handlers then read the editor's Text, remove the slash (for example "W/O" becomes "WO") and
' write the result to gfrmClientDetails.loUsrCDSLDetails. They do this only when
' clientexecutionflag is the standalone or CCM mode. The handlers share global state:
' clientexecutionflag, gsrocparams, gsMasterKey and the connection globals.
Option Compare Text

Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Common.CommonDefs
Imports CCMService.Common
Imports CCMService.Common.Util
Imports CCMService.Catalog
Imports CCMService.DBEngine.DBFactory
Imports clientlevel
Imports TORVEDOR.ConstDefs
Imports TORVEDOR.TableContructions
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Web.Script.Serialization
Imports CCMService.DBEngine
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Text
Imports System.IO
Imports CCMService.DBEngine.CCMConfig


Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Other Org - Event Handler"


    ''' <summary>
    ''' Copies the relationship from leldshnomrelation into lecdslshnomrelation. An empty or
    ''' whitespace-only Text does nothing, so clearing this editor leaves the other editor's old
    ''' value in place. Each If is tested on its own. Text outside the listed codes, such as "X/Y",
    ''' also leaves the target unchanged.
    ''' </summary>
    Private Sub leldshnomrelation_Validated(sender As Object, e As EventArgs) Handles leldshnomrelation.Validated
        If leldshnomrelation.Text.ToString.Trim = "" Then
        Else
            Select Case clientexecutionflag
                Case clientexecutionmode.clientcalledfromstandalone, clientexecutionmode.clientcalledfromccm
                    ' The mapping rule is to remove the slash, so "S/O" is written as "SO". The
                    ' "M/O" test appears twice, and both tests write "MO", so the outcome is the
                    ' same either way.
                    If leldshnomrelation.Text = "S/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "SO"
                    End If
                    If leldshnomrelation.Text = "N/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "NO"
                    End If
                    If leldshnomrelation.Text = "W/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "WO"
                    End If
                    If leldshnomrelation.Text = "H/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "HO"
                    End If
                    If leldshnomrelation.Text = "D/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "DO"
                    End If
                    If leldshnomrelation.Text = "C/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "CO"
                    End If
                    If leldshnomrelation.Text = "M/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "MO"
                    End If
                    If leldshnomrelation.Text = "F/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "FO"
                    End If
                    If leldshnomrelation.Text = "B/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "BO"
                    End If
                    If leldshnomrelation.Text = "N/L" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "NL"
                    End If
                    If leldshnomrelation.Text = "G/W" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "GW"
                    End If
                    If leldshnomrelation.Text = "K/H" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "KH"
                    End If
                    If leldshnomrelation.Text = "M/B" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "MB"
                    End If
                    If leldshnomrelation.Text = "M/G" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "MG"
                    End If
                    If leldshnomrelation.Text = "B/G" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "BG"
                    End If
                    If leldshnomrelation.Text = "M/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "MO"
                    End If
                    If leldshnomrelation.Text = "I/L" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "IL"
                    End If
                    If leldshnomrelation.Text = "H/L" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslshnomrelation.EditValue = "HL"
                    End If

                ' In schil mode nothing is copied. Any mode that is not listed also falls through
                ' without a write.
                Case clientexecutionmode.clientcalledfromschil
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the leldshnomrelation handler, but reads leldthnomrelation and writes
    ''' lecdslthnomrelation. Empty text, schil mode and unknown codes leave the target untouched.
    ''' </summary>
    Private Sub leldthnomrelation_Validated(sender As Object, e As EventArgs) Handles leldthnomrelation.Validated
        If Me.leldthnomrelation.Text.ToString.Trim = "" Then
        Else
            Select Case clientexecutionflag
                Case clientexecutionmode.clientcalledfromstandalone, clientexecutionmode.clientcalledfromccm
                    ' The slash is removed here as well, for example "H/L" becomes "HL". Because
                    ' Option Compare Text is on, the case of the typed text does not matter.
                    If Me.leldthnomrelation.Text = "S/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "SO"
                    End If
                    If Me.leldthnomrelation.Text = "N/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "NO"
                    End If
                    If Me.leldthnomrelation.Text = "W/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "WO"
                    End If
                    If Me.leldthnomrelation.Text = "H/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "HO"
                    End If
                    If Me.leldthnomrelation.Text = "D/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "DO"
                    End If
                    If Me.leldthnomrelation.Text = "C/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "CO"
                    End If
                    If Me.leldthnomrelation.Text = "M/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "MO"
                    End If
                    If Me.leldthnomrelation.Text = "F/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "FO"
                    End If
                    If Me.leldthnomrelation.Text = "B/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "BO"
                    End If
                    If Me.leldthnomrelation.Text = "N/L" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "NL"
                    End If
                    If Me.leldthnomrelation.Text = "G/W" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "GW"
                    End If
                    If Me.leldthnomrelation.Text = "K/H" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "KH"
                    End If
                    If Me.leldthnomrelation.Text = "M/B" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "MB"
                    End If
                    If Me.leldthnomrelation.Text = "M/G" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "MG"
                    End If
                    If Me.leldthnomrelation.Text = "B/G" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "BG"
                    End If
                    If Me.leldthnomrelation.Text = "M/O" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "MO"
                    End If
                    If Me.leldthnomrelation.Text = "I/L" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "IL"
                    End If
                    If Me.leldthnomrelation.Text = "H/L" Then
                        gfrmClientDetails.loUsrCDSLDetails.lecdslthnomrelation.EditValue = "HL"
                    End If

                Case clientexecutionmode.clientcalledfromschil
            End Select
        End If
    End Sub


    ''' <summary>
    ''' One handler serves all three editors. It reaches Properties through the late-bound sender,
    ''' so any editor wired here must expose LookUpSource, Columns, DisplayMember, ValueMember and
    ''' SearchMode. The query runs only while LookUpSource is Nothing, so a recreated handle reuses
    ''' the list that is already loaded.
    ''' </summary>
    Private Sub leldnomineerelation_HandleCreated(sender As Object, e As EventArgs) Handles leldnomineerelation.HandleCreated, leldthnomrelation.HandleCreated, leldshnomrelation.HandleCreated
        Dim strSql As String = String.Empty
        Dim lstrErrInfo As String = String.Empty

        With sender
            If .Properties.LookUpSource Is Nothing Then
                strSql = String.Empty
                ' Converts lookup_key with TO_NUMBER both in the select list and in the ORDER BY.
                ' This sorts the keys numerically, so key 10 comes after 9 rather than after 1.
                strSql += " SELECT TO_NUMBER(lookup_key) Lookup_key,Lookup_code, Short_description,PARENT_LOOKUP_KEY  From lookup_data Where Lookup_tablename LIKE 'LUMASRELN' order By to_number(lookup_key)"

                Dim ldt As New DataTable
                ' When gsrocparams is 1, the SQL gets an extra clause built from a fresh random
                ' value. It is then logged and passed through EncryptSql before the query runs.
                ' The same gsrocparams value is also passed to GetLookupData below.
                If gsrocparams = 1 Then
                    Dim lbytNonce(3) As Byte
                    Using loRng As RandomNumberGenerator = RandomNumberGenerator.Create()
                        loRng.GetBytes(lbytNonce)
                    End Using
                    ' Shifting the four random bytes right by 8 keeps the top 24 bits, and
                    ' dividing by 16777216 (2^24) scales the result into the range 0 to below 1.
                    ' For example, a UInt32 of 4278190080 shifts to 16711680, which divides to
                    ' 0.99609375. Each call overwrites the global gsMasterKey, so the value left
                    ' there belongs to whichever editor was populated last. CStr formats the
                    ' number using the current culture.
                    gsMasterKey = CStr((BitConverter.ToUInt32(lbytNonce, 0) >> 8) / 16777216.0F)
                    strSql &= " and joint_account_holder_tag='" & gsMasterKey
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Generating encrypted current consent for setting key in CCM- " & strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "ENCRYPTION_KEY_PLACEHOLDER")
                End If

                ' Binds the DefaultView of the returned table as the list source. lstrErrInfo is
                ' passed in to receive error details, but this method does not read it afterwards.
                .Properties.LookUpSource = clsLookupService.GetLookupData(strSql, gstrConnectionString, gstrProviderName, garrDbNames(0), lstrErrInfo, gsrocparams).DefaultView
                ' Adds a column only when none exist, so any columns already defined on the editor
                ' are kept. The added column shows the LOOKUP_CODE field, 30 wide, under the
                ' caption "Description".
                If .Properties.Columns.Count = 0 Then
                    Dim _colLookupKey As New LookUpColumnInfo("LOOKUP_CODE", 30, "Description")
                    .Properties.Columns.Add(_colLookupKey)
                End If

                ' The code is used as both the display and the value. The editor's Text therefore
                ' holds codes like "S/O", which are exactly the strings the Validated handlers
                ' compare against.
                .Properties.DisplayMember = "LOOKUP_CODE"
                .Properties.ValueMember = "LOOKUP_CODE"
                ' AutoComplete completes the typed text to a matching code in the list.
                .Properties.SearchMode = SearchMode.AutoComplete

            End If
        End With

    End Sub


#End Region

End Class
