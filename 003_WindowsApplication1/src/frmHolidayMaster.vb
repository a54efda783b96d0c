' Partial form class, derived from XtraForm and implementing IMenuDetails, that declares the
' form's state, eight public events, its constructor and disposal. The fields are toolbar and
' helper objects, a DataTable, load and edit flags, and record id, firm and market values that
' other parts of the class share.
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Authentication
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports System.Activator
Imports DevExpress.XtraLayout


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHolidayMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim objToolBar As New LDToolBar
    ''' <summary>
    ''' Created empty at construction, so code that reads it before it is filled sees no rows
    ''' instead of Nothing.
    ''' </summary>
    Private dtHoliday As New DataTable
    Private objCommon As New LDcommonFunctions
    Private isFormLoaded As Boolean

    Public Event FormEvent7 As FormEvent7Handler
    Public Event FormEvent1 As FormEvent1Handler
    Public Event FormEvent4 As FormEvent4Handler
    Public Event FormEvent3 As FormEvent3Handler
    Public Event FormEvent6 As FormEvent6Handler
    Public Event FormEvent2 As FormEvent2Handler
    Public Event FormEvent5 As FormEvent5Handler
    Public Event FormEvent8 As FormEvent8Handler

    Public nHolidayindex As Integer
    Private isEditMode As Boolean = False

    Dim strAction As String
    Private strFirmNumbers As String = ""
    Private nRecordId As Int32 = 0
    Private strMarket As String = ""
    Private objMasterOther As New clsMasterother
    Dim objMasterLookup As New clsMasterLookup

    Public Sub New()
        ' Runs before InitializeComponent, so no designer control exists yet at this point.
        WaitForm.Instance("", Me) = True

        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips components.Dispose when no container was created; MyBase.Dispose runs in
        ' either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
