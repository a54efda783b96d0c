' Declares per-form fields for a DevExpress XtraForm used for daily data verification, with Option
' Compare Text making string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Layout
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraSpellChecker.Dictionaries
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Data
Imports System.Drawing.Printing

Partial Public Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim moRptHelper As ReportHelper
    ''' <summary>
    ''' This field, like each field here, is Nothing until it is assigned.
    ''' </summary>
    Dim moHelper As FrmDailydataverify_Helper
    Dim moCcmToolTip As CCMToolTipCtrl
    ''' <summary>
    ''' Holds one DataTable reference, Nothing until set.
    ''' </summary>
    Dim modtdata As DataTable
    ''' <summary>
    ''' Holds one vertical grid control reference.
    ''' </summary>
    Dim moCurrentGrCtrl As DevExpress.XtraVerticalGrid.VGridControl
End Class
