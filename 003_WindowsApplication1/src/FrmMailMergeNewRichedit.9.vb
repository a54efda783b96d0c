' Handles a click on cmdWhatsApp by clearing the form-level strSendVia field and then calling
' ProcessSend, with the field always reset before that call begins.
Imports System.Net.Mail
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Interaction


Imports DevExpress.Docs
Imports DevExpress.Pdf

Imports DevExpress.Utils
Imports DevExpress.XtraSpreadsheet.Menu
Imports DevExpress.XtraSpreadsheet.Commands

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Menu
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Menu
Imports DevExpress.XtraSpellChecker
Imports System.Text.Json
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraRichEdit.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.Export
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.Printing
Imports DevExpress.XtraPrinting
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands.Internal
Imports System.Drawing.Printing
Imports DevExpress.Data

Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm

#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000
#Disable Warning BC40000

    ''' <summary>
    ''' Private instance state visible to every part of this partial class, so a value set elsewhere
    ''' in the form can still be here when this handler runs.
    ''' </summary>
    Private strSendVia As String

    ''' <summary>
    ''' Takes no input from sender or e; each click follows the same two steps.
    ''' </summary>
    Private Sub cmdWhatsApp_Click(sender As Object, e As EventArgs) Handles cmdWhatsApp.Click
        ' Cleared first so that any value left by an earlier assignment is gone by the time
        ' ProcessSend starts.
        strSendVia = ""
        ' Called only after the field reset, keeping that order.
        ProcessSend()
    End Sub
End Class
