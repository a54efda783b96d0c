' Holds the parameters a report form is opened with (a menu index, a date range, a filter
' condition and a text value), accepting loosely typed values through Object properties and
' converting them on assignment. Option Compare Text makes the "Today" string checks in the date
' getters case-insensitive. Each activation clears a flag on mdParentCtrl.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.DataAccess.DataFederation
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    Private mnMenuIndex As Integer
    Private mdDatefrom As Date
    Private mdDateto As Date
    Private mcUsrfiltercond As String
    Private mcRdtext As String

    Public Property pnMenuIndex As Object
        Get
            Return mnMenuIndex
        End Get
        Set(value As Object)
            ' CInt throws on non-numeric text and rounds fractions to the nearest even integer, so
            ' 2.5 is stored as 2.
            mnMenuIndex = CInt(value)
        End Set
    End Property

    Public Property pcDatefrom As Date
        Get
            ' When the stored date's text reads "Today", the getter returns the current date with
            ' no time part, rebuilt from a dd-MMM-yyyy string; otherwise it returns the stored
            ' value unchanged.
            If mdDatefrom.ToString = "Today" Or mdDatefrom.ToString.Trim = "Today" Then
                Return CDate(Now.Date.ToString("dd-MMM-yyyy"))
            Else
                Return mdDatefrom
            End If

        End Get
        Set(value As Date)
            mdDatefrom = value
        End Set
    End Property

    Public Property pcDateto As Date
        Get
            If mdDateto.ToString = "Today" Or mdDatefrom.ToString.Trim = "Today" Then
                Return CDate(Now.Date.ToString("dd-MMM-yyyy"))
            Else
                Return mdDateto
            End If

        End Get
        Set(value As Date)

            mdDateto = value

        End Set
    End Property

    Public Property pcUsrfiltercond As Object
        Get
            Return mcUsrfiltercond
        End Get
        Set(value As Object)
            mcUsrfiltercond = CStr(value)
        End Set
    End Property

    Public Property pcRdtext As Object
        Get
            Return mcRdtext
        End Get
        Set(value As Object)
            mcRdtext = CStr(value)
        End Set
    End Property


    Private Sub frmRptAll_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            ' Any exception goes, with this form, to mdParentCtrl.ErrorDetails instead of escaping
            ' the event handler.
            mdParentCtrl.mdiactiveFrm = False
        Catch ex As Exception
            mdParentCtrl.ErrorDetails(ex, Me)
        End Try

    End Sub
End Class
