' Fills the account-type lookup with rows from a list service when its handle is created, and
' shows or hides the UCC code input when the report choice is validated. The list request string
' comes from gf_list_function, is passed to frmLogin.GetList with the session fields of g_user,
' and the returned table's DefaultView becomes the data source. _listType picks between two column
' and display setups. Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text

Imports System.Xml
Imports CCMService
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraScheduler
Imports System.Data.OleDb

Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Read only when the lookup's handle is created, so it must hold its value before then: 63
    ''' loads credit account types, any other value loads customer account types.
    ''' </summary>
    Private _listType As Integer

    ''' <summary>
    ''' Builds a random fraction in [0,1): eight crypto-random bytes are read as a UInt64, shifted
    ''' right 11 to keep 53 bits, then divided by 2^53; all-ones bytes give (2^53-1)/2^53, just
    ''' under 1. CStr formats it with the current culture.
    ''' </summary>
    Private Shared Function NewVecAuth() As String
        Dim bytes(7) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        Return CStr((BitConverter.ToUInt64(bytes, 0) >> 11) / 9007199254740992.0)
    End Function

    Private Sub leAccountType_HandleCreated(sender As Object, e As EventArgs) Handles leAccountType.HandleCreated
        Dim g_xml_list As String = ""
        Dim g_count As String = ""
        Try
            With leAccountType
                ' Loading only while DataSource is Nothing means a recreated handle does not add
                ' the columns a second time.
                If .Properties.DataSource Is Nothing Then
                    Select Case _listType
                        Case 63
                            g_xml_list = gf_list_function(1469171)
                            ' For E7 users a new VecAuth is made for each request and kept on
                            ' g_user; it is appended before encryption, so it is part of the
                            ' encrypted text.
                            If g_user.UserType = "E7" Then
                                g_user.VecAuth = NewVecAuth()
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM XML N1: " & g_xml_list)
                                g_xml_list = g_xml_list & " - VECAUTH: " & g_user.VecAuth
                                g_xml_list = CCMService.Common.CommonCryptoEngine.EncryptSql(g_xml_list, "XML")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM XML N2: " & g_xml_list)
                            End If
                            .Properties.DataSource = frmLogin.GetList(g_xml_list, g_user.Session, g_user.SessionKey, g_user.Tokens(0), g_count, g_user.UserType).DefaultView
                            ' SearchMode set here is replaced by OnlyInPopup further down, and the
                            ' later value is the one that holds.
                            With .Properties
                                .ShowPopupShadow = False
                                .SearchMode = SearchMode.AutoComplete
                                .ShowDropDown = ShowDropDown.Never
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            End With
                            ' The popup shows description and alpha code, the edit box shows the
                            ' numeric code, and the hidden credit account type is the value.
                            .Properties.Columns.Add(New LookUpColumnInfo(gc_CRED_ACCOUNT_TYPE, 20, gc_DESCR))
                            .Properties.Columns.Add(New LookUpColumnInfo(gc_NUMERIC_CODE, 20, gc_ALPHA_CODE))
                            .Properties.DisplayMember = gc_NUMERIC_CODE
                            .Properties.ValueMember = gc_CRED_ACCOUNT_TYPE
                            .Properties.Columns(gc_CRED_ACCOUNT_TYPE).Visible = False
                            .Properties.ShowPopupShadow = False
                            .Properties.SearchMode = SearchMode.OnlyInPopup

                            ' Selecting the first row means the editor starts with a value instead
                            ' of being empty.
                            .ItemIndex = 0
                        Case Else
                            ' g_xml_list is still empty here, so &= acts as a plain assignment.
                            g_xml_list &= gf_list_function(6333147)
                            If g_user.UserType = "E7" Then
                                g_user.VecAuth = NewVecAuth()
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM XML N1: " & g_xml_list)
                                g_xml_list = g_xml_list & " - VECAUTH: " & g_user.VecAuth
                                g_xml_list = CCMService.Common.CommonCryptoEngine.EncryptSql(g_xml_list, "XML")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "CCM XML N2: " & g_xml_list)
                            End If
                            .Properties.DataSource = frmLogin.GetList(g_xml_list, g_user.Session, g_user.SessionKey, g_user.Tokens(0), g_count, g_user.UserType).DefaultView
                            With .Properties
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .SearchMode = SearchMode.AutoComplete
                                .Columns.Add(New LookUpColumnInfo(gc_CUSTOMER_ACCOUNT_TYPE, 20, gc_CUSTOMER_ACCOUNT_CLASS))
                                .Columns.Add(New LookUpColumnInfo(gc_NUMERIC_CODE, 10, gc_ALPHA_CODE))
                                ' This is the reverse of the 63 setup: the customer account type
                                ' is displayed and the numeric code, hidden in the popup, is the
                                ' value.
                                .DisplayMember = gc_CUSTOMER_ACCOUNT_TYPE
                                .ValueMember = gc_NUMERIC_CODE
                                .Columns(gc_NUMERIC_CODE).Visible = False
                                .ShowPopupShadow = False
                                .NullText = ""

                            End With

                    End Select
                End If
            End With
        Catch ex As Exception
            ' A failure in the fetch or the setup goes to captureError, and the lookup may be left
            ' with no data or only some of its settings.
            captureError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only this report shows the UCC code field and clears the grid columns and the code text; any
    ''' other choice just hides the field and leaves the grid as it was.
    ''' </summary>
    Private Sub CboReport_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CboReport.Validating
        If CboReport.Text = "MODIFIED OTHER CARDHOLDER" Then
            lblmodifynumber.Visible = True
            txtUccCode.Visible = True
            grvwmain.Columns.Clear()
            txtUccCode.Text = ""
        Else
            lblmodifynumber.Visible = False
            txtUccCode.Visible = False
        End If
    End Sub

End Class
