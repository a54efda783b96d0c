' Fills the form's lookup edits with country, identification-type and account-holder-type lists
' when each control's window handle is created. One handler serves each group of controls: it
' fetches an encoded list from objMasterLookup, turns it into a table with ConvertToNormalVersion
' and binds that table's DefaultView. Each list keeps a hidden code column as the value and a
' description column as the displayed text. Members are reached on sender as Object, so they
' resolve at run time.
Imports System.ServiceModel
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker
Imports System.Security.Permissions
Imports DevExpress.XtraRichEdit.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Pdf
Imports System.Data.OleDb
Imports TORVEDOR
Imports WindowsApplication1.clsFunction
Imports CCM.entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared by all twelve country lookups, including the sh, th and ckgur variants.
    ''' </summary>
    Private Sub leCountryofIncorporation_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leCountryofIncorporation.HandleCreated, leshTINIssuingCountry.HandleCreated, leshCountryofResidence.HandleCreated, leshCountryofIncorporation.HandleCreated, leTINIssuingCountry.HandleCreated, leCountryofResidence.HandleCreated, lethTINIssuingCountry.HandleCreated, lethCountryofResidence.HandleCreated, lethCountryofIncorporation.HandleCreated, leckgurCountryofIncorporation.HandleCreated, leckgurCountryofResidence.HandleCreated, leckgurTINIssuingCountry.HandleCreated
        Dim cc = ""
        Dim key = ""

        ' Clearing the DataSource first means the check below always passes, so the country list
        ' is fetched and bound again each time a handle is created.
        sender.Properties.DataSource = Nothing
        Try
            If sender.Properties.DataSource Is Nothing Then
                cc = objMasterLookup.getCountryLookup(gc_Lang, 9, gc_userid)
                With CType(sender, System.Object)
                    ' KeyShortcut(Keys.Space) makes the Space key close the dropdown.
                    .Properties.DataSource = ConvertToNormalVersion(cc, list, gc_Dec, gc_Key(0), key, gc_userid).DefaultView
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                    ' Clearing the columns first stops a repeated handle creation from adding Code
                    ' and Country a second time.
                    .Properties.Columns.Clear()
                    .Properties.Columns.Add(New LookUpColumnInfo("ccode", 20, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("cname", 20, "Country"))

                    .Properties.DisplayMember = "cname"
                    .Properties.ValueMember = "ccode"
                    ' Selection stores ccode while the dropdown shows only the country name.
                    .Properties.Columns("ccode").Visible = False
                    .Properties.ShowClearButton = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' With the text editor disabled, the user can only pick from the list and
                    ' cannot type free text.
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End With

            End If
        Catch ex As Exception
            ' ExceptionMsg handles the error, so a failed lookup leaves the control unbound
            ' instead of stopping form creation.
            Call ExceptionMsg(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the country handler, this one loads only while the DataSource is still Nothing, so a
    ''' handle that is created again keeps the list it already has.
    ''' </summary>
    Private Sub leIdentificationType_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leIdentificationType.HandleCreated, leshIdentificationType.HandleCreated, lethIdentificationType.HandleCreated, leckgurIdentificationType.HandleCreated
        Dim cc = ""
        Dim key = ""

        Try
            With CType(sender, System.Object)
                If .Properties.DataSource Is Nothing Then
                    cc = objMasterLookup.getIdentificationType(gc_Lang, 1, gc_userid)

                    .Properties.DataSource = ConvertToNormalVersion(cc, list, gc_Dec, gc_Key(0), key, gc_userid).DefaultView

                    ' The columns are added without clearing, which relies on the DataSource guard
                    ' above to run only once per control.
                    .Properties.Columns.Add(New LookUpColumnInfo("cValue", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("cdesc", 10, "Description"))

                    .Properties.ValueMember = "cValue"
                    .Properties.DisplayMember = "cdesc"
                    .Properties.ShowClearButton = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Index 0 is the cValue column only if the collection was empty before the two
                    ' Add calls.
                    .Properties.Columns(0).Visible = False
                End If
            End With

        Catch ex As Exception
            Call ExceptionMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the account-holder-type list to the five holder-type lookups in the same guarded,
    ''' load-once way as the identification handler.
    ''' </summary>
    Private Sub leAcHolderType_HandleCreated(sender As System.Object, e As System.EventArgs) Handles leshAcHolderType.HandleCreated, leAcHolderType.HandleCreated, lethAcHolderType.HandleCreated, leckgurAcHolderType.HandleCreated, leaccountholdertype.HandleCreated
        Dim cc = ""
        Dim key = ""

        Try
            With CType(sender, System.Object)
                If .Properties.DataSource Is Nothing Then
                    cc = objMasterLookup.getAccounttype(gc_Lang, 4, gc_userid)

                    .Properties.DataSource = ConvertToNormalVersion(cc, list, gc_Dec, gc_Key(0), key, gc_userid).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("cdesc", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("cname", 10, "Description"))

                    ' Here the hidden value is cdesc, captioned Code, and the visible text is
                    ' cname.
                    .Properties.ValueMember = "cdesc"
                    .Properties.DisplayMember = "cname"
                    .Properties.ShowClearButton = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With

        Catch ex As Exception
            ' Errors are passed to ExceptionMsg with no owner argument, as in the other two
            ' handlers.
            Call ExceptionMsg(ex, Nothing)
        End Try
    End Sub

End Class
