' Declares part of a DevExpress form: helper and data fields, a constructor that builds the
' designer controls before applying the form settings, and cleanup of the designer component
' container.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Authentication
Imports LDAPAuthentication
Imports System.IO.Compression
Imports TORVEDOR
Imports System.Math
Imports DevExpress.Spreadsheet
Imports System.Data

Imports DevExpress.Utils.Drawing
Imports System.Text.Json
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Timeline
Imports DevExpress.XtraEditors.Repository
Imports System.Diagnostics
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

    Private lclReportHelper As ReportHelper = Nothing
    Private lclFrmDailydataverify_Helper As FrmDailydataverify_Helper = Nothing
    Private lclCCMToolTipCtrl As CCMToolTipCtrl = Nothing

    Private dbDataToShow As DataTable = Nothing

    Private iTheMustSave As Boolean = False
    Private iIsInContinuousVerificationMode As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so that controls created by the designer already exist
        ' when the form settings are applied.
        InitializeFormSettings()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose call (disposing True), not
        ' from the finalizer; the base form is disposed in both cases.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
