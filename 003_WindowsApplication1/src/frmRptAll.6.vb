' Holds toolbar handling, a search dialog, date-range validation and grid helper dialogs for the
' report form. One ItemClick handler picks an action by the clicked item's image index: print,
' Excel export, refresh, close, expression builder or grid options. The last two open modal
' dialogs that are handed the main grid view. mintType decides whether closing asks for
' confirmation, and mblnCancel is set just before each close from the toolbar. Option Compare Text
' makes string comparisons here case-insensitive, including the "DATE" tag test.
Option Compare Text

Imports DevExpress.Tutorials
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports CCMService
Imports System.ServiceModel
Imports CCMService.Helper
Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Report type code; only values 26 and 34 make the Quit button ask for confirmation first.
    ''' </summary>
    Private mintType As Integer

    ''' <summary>
    ''' Set to True on every toolbar-driven close, before Me.Close runs.
    ''' </summary>
    Private mblnCancel As Boolean

    Public Sub frmsearch(ByVal cfld As Object)
        Try
            Dim mstrArr As String()
            Dim mintArrPos As Integer
            Dim mstrSearch As String = ""
            Using fsearch As New frmCommonSearch()
            With fsearch

                .Text = "Search Rapports"
                .StartPosition = FormStartPosition.CenterParent
                mstrSearch &= ""
                .SearchFiledsList = ""
                .OrderBy = ""
                .SearchSQL = mstrSearch
                Dim strgencrit1 As String = .ctxtSreachText.Text.ToUpper
                Dim rs = .ShowDialog
                ' A blank or whitespace-only result means nothing was picked, so the method leaves
                ' before splitting or reading the position.
                If .ResultList.Trim = "" Then Exit Sub
                ' Selected values come back as one string joined by the ¥ character, so "A¥B"
                ' splits into two entries.
                mstrArr = .ResultList.Split(New Char() {"¥"c})
                mintArrPos = .Position
            End With
            End Using
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first validation message, or an empty string when the dates pass. Because
    ''' mstrmsg is passed ByVal, the caller sees only the return value. If an exception is handled,
    ''' the function returns Nothing.
    ''' </summary>
    Private Function ValidateControls(ByVal cfld As Object, ByVal mstrmsg As String) As Object
        Try
            Dim mstrSQL As String = ""
            mstrmsg = ""
            If cfld.Tag = "DATE" Then
                If IsDBNull(ddpFromDate.Text) Or ddpFromDate.Text = Nothing Then
                    mstrmsg = "Saisir Date De..."
                    Return mstrmsg
                ElseIf Not IsDate(ddpFromDate.DateTime) Then
                    mstrmsg = "Valeur incorrecte entre"
                    Return mstrmsg
                ElseIf CDate(ddpTodate.EditValue) < CDate(ddpFromDate.EditValue) Then
                    mstrmsg = "La date Jusqu'au ne doit être inférieur à la date De..."
                    Return mstrmsg
                End If
            End If
            If cfld.Tag = "DATE" Then
                If IsDBNull(ddpTodate.Text) Or ddpTodate.Text = Nothing Then
                    mstrmsg = "Saisir Date Jusqu'au..."
                    Return mstrmsg
                ElseIf Not IsDate(ddpTodate.DateTime) Then
                    mstrmsg = "Valeur incorrecte entre"
                    Return mstrmsg
                ElseIf CDate(ddpTodate.EditValue) < CDate(ddpFromDate.EditValue) Then
                    mstrmsg = "La date Jusqu'au ne doit être inférieur à la date De..."
                    Return mstrmsg
                End If
            End If
            Return ""
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Function

    Private Sub BarManagerRptAll_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        ' Actions are keyed by image index, so reordering the toolbar images changes which action
        ' each button runs.
        Select Case e.Item.ImageIndex
            Case 0 ' Imprimer
                FrmPrintGridView()
            Case 1
                FrmExceldata()
            Case 2
                FrmRefresh()
            Case 3 'Quitter
                If mintType = 26 Or mintType = 34 Then
                    If XtraMessageBox.Show("Voulez-vous fermer ?", "Confirmation de fermeture " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        mblnCancel = True
                        Me.Close()
                    End If
                Else
                    mblnCancel = True
                    Me.Close()
                End If
            Case 4 'Expression builder
                FillExpressionBuilder()
            Case 5
                FrmGridOptions()
        End Select
    End Sub

    Private Sub FillExpressionBuilder()
        Using fromop = New FrmExpression()
        ' Places the dialog 50 pixels right of and 100 pixels below this form; a form at (200,150)
        ' puts it at (250,250).
        fromop.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        ' Hands over the main grid view itself, so expressions built in the dialog act on the grid
        ' shown here.
        fromop.ExpressionGridView = grvwmain
        Dim rslt = fromop.ShowDialog(Me)
        End Using
    End Sub

    Private Sub FrmGridOptions()
        Using grdoption = New FrmGridOptions()
        grdoption.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        ' The options dialog receives the same main grid view, so its settings apply to this
        ' form's grid.
        grdoption.grvOption = grvwmain
        grdoption.ShowDialog(Me)
        End Using
    End Sub

End Class
