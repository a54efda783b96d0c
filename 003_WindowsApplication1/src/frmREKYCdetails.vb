' Declares the field part of a DevExpress XtraForm partial class: its controls and the state its
' members share. The controls are a lookup editor and a text editor for a rejection reason and
' remark with a save button, and a tab control. The tab pages hold a PDF viewer with a description
' box and save and next buttons, a document view, an IPV upload page and an IPV questions page.
' The state fields keep one user control per eKYC section, a Boolean per section, folder and path
' strings, and DataTables, while Shared fields hold one value for all open instances of the form.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Security.Policy
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports TORVEDOR
Imports Microsoft.Win32
Imports Renci.SshNet

#Region "Namespace"
Imports DevExpress.XtraWaitForm
#End Region


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets members attach handlers with Handles clauses, and assigning a new control to
    ''' one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents lerejectreason As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtRejectiinRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents XtraTabControl3 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpgviewpdf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpgviewdoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpgipvupload As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtpdfdesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdpdfsave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdnext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PdfViewer1 As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents tbpageipvquestions As DevExpress.XtraTab.XtraTabPage

#Region "Local Variable"
    ''' <summary>
    ''' Dim at class level makes these fields Private; each Boolean starts False and each reference
    ''' starts Nothing until assigned.
    ''' </summary>
    Dim blloadstate As Boolean
    ''' <summary>
    ''' These are Public, so other code holding a form reference can reach each section's user
    ''' control directly.
    ''' </summary>
    Public lousrEkycMobile As usrEkycMobile
    Public lousrEkycAddress As usrEkycAddress
    Public lousrEkycEmail As usrEkycEmail
    Public lousrEkycbasickyc As usrEkycbasickyc
    Public lousrEkycBank As usrEkycBank
    Public lousrEkycDemat As usrEkycDemat
    Public lousrEkycFatca As usrEkycFatca
    Public lousrEkycother As usrEkycOther
    Public lousrekyclosure As usrEkycClosure
    ''' <summary>
    ''' The same user control type is declared three times, giving three independent instances that
    ''' can each hold their own data.
    ''' </summary>
    Public lousrAcEkycNomGuardian As usrAcEkycNomGuardian
    Public lousrAcEkycNomGuardian2nd As usrAcEkycNomGuardian
    Public lousrAcEkycNomGuardian3rd As usrAcEkycNomGuardian
    Public lousrekycsegment As usrekycsegmentdetails
    Private blnfirsttime As Boolean
    ''' <summary>
    ''' Shared, so every instance of this form reads and writes one common value, and opening a
    ''' second form overwrites the number seen by the first.
    ''' </summary>
    Public Shared mncommonclientnumber As Integer
    Dim mnclientid As Integer
    Dim mstrentrysource As String

    ''' <summary>
    ''' Also Shared, with the same one-value-for-all-instances rule.
    ''' </summary>
    Public Shared mnrekycaccounttype As Integer
    Dim mbyteimage As Byte()
    Dim bllanguage As Boolean
    ''' <summary>
    ''' One flag per section or step, each starting False when the form is created.
    ''' </summary>
    Dim blnEmail As Boolean
    Dim blnMobile As Boolean
    Dim blnPan As Boolean
    Dim blnAddress As Boolean
    Dim blnBank As Boolean
    Dim blnDP As Boolean
    Dim blnNominee As Boolean
    Dim blnOtherInset As Boolean
    Dim blnFatca As Boolean
    Dim blnscheme As Boolean
    Dim blnclosure As Boolean
    Dim blnk2done As Boolean
    Dim blncaf As Boolean
    Dim blnqstns As Boolean
    Dim blnsignature As Boolean
    Dim blnsegment As Boolean
    Dim blnincome As Boolean
    Dim blnphoto As Boolean
    Dim blnipv As Boolean
    Dim blnesign As Boolean
    Dim blnvideo As Boolean
    Dim blnlocation As Boolean
    Dim blnrejected As Boolean
    Dim blnapproved As Boolean
    Dim blnsaved As Boolean
    Dim mstrWelcomeletterpath As String
    Dim mstrcontract As String
    ''' <summary>
    ''' Shared string that is Nothing until some code assigns it, and after that common to every
    ''' form instance.
    ''' </summary>
    Public Shared mcfirmnumber As String

    ''' <summary>
    ''' Nothing until assigned, so any read must come after the table is filled.
    ''' </summary>
    Private mdtCartitem As DataTable
    Dim mnabcd As Integer
    Dim mblnitemclicked As Boolean
    ''' <summary>
    ''' Starts as Nothing and needs New before Append, or the call throws a NullReferenceException.
    ''' </summary>
    Dim mstringbuilder As Text.StringBuilder
    Dim mremark As String
    Dim mcommonfirmnumber As String
    Dim mssourceip As String
    Dim mstrversionnumber As String
    Dim mstrkycrootfolder As String
    Dim mstrwelcomefolder As String
    Dim mstrcaffolder As String

    ''' <summary>
    ''' These tables start as Nothing, like the other reference fields.
    ''' </summary>
    Dim mdtdocuments As DataTable
    Dim mdtclientaccount As DataTable
    Dim mdtuploads As DataTable

    ''' <summary>
    ''' Integer fields start at 0, so 0 is the value read before any assignment.
    ''' </summary>
    Dim mnscanuploadmode As Integer
    Dim mblnvalidpdf As Boolean
    Dim m_newekycdata As newekyc.newekycdata

    ''' <summary>
    ''' Both start at 0 when the form is created.
    ''' </summary>
    Dim mnpagevalue As Integer
    Dim mnleftvalue As Integer

#End Region

End Class
