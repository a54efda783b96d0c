' Validates editors on the ECS mandate form. The from-date handler rejects dates earlier than the
' reference date held in Xrefedt. The status handler builds a mandate query from the depository
' type and Leboid text, then fetches it as a table. Any exception in either handler goes to
' HandelException.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports LdSchil

Partial Public Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Declarations"
    Dim objOthers As TORVEDOR.clsMasterother
    ''' <summary>
    ''' Parsed with Convert.ToDateTime during validation, so it must hold a parseable date whenever
    ''' a from-date is entered.
    ''' </summary>
    Dim Xrefedt As String
    ''' <summary>
    ''' While true, the from-date check is skipped entirely.
    ''' </summary>
    Private bIsNavigate As Boolean

    Private Delegate Sub UpdateUIDelegate()
    Private Delegate Sub ShowProgressDelegate()
    Private Delegate Sub HideProgressDelegate()
    Private Delegate Sub EnableControlsDelegate()
    Private Delegate Sub DisableControlsDelegate()
    Private Delegate Sub FillGridDelegate()
    Private Delegate Sub ClearFormDelegate()
    Private Delegate Sub CloseFormDelegate()
    Private Delegate Sub RefreshDataDelegate()
#End Region

#Region "Events"
    Private Sub Decsmandatefromdate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Decsmandatefromdate.Validating
        Try
            If bIsNavigate Then Exit Sub
            If Decsmandatefromdate.Text.ToString <> "" Then
                If Decsmandatefromdate.DateTime < Convert.ToDateTime(Xrefedt) Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show("From date cannot be less than the reference date.", "Validation" & Text, MessageBoxButtons.OK)
                    Decsmandatefromdate.Focus()
                    ' Cancelling keeps focus in the editor until the date is on or after the
                    ' reference date.
                    e.Cancel = True
                Else
                End If
            Else
            End If
        Catch ex As Exception
            HandelException(ex, Nothing)
        End Try
    End Sub

    Private Sub Cmbstatus_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Cmbstatus.Validating
        Dim DsMember As String = ""
        Dim Qry As String = ""

        Try
            ' Without a Leboid value no query is built.
            If Leboid.Text = "" Then
                Exit Sub
            Else
            End If


            Qry = objOthers.getECSMandate(gstrSecurityID, 12, Cmbdptype.Text, Leboid.Text, gstrBrnchCd)
            ' DsMember is passed empty.
            Dim dtStatus As System.Data.DataTable = ClsDataAccess.GetDataTable(Qry, gstrConnectionString, gstrUserID, gstrDBName(0), DsMember, gstrBrnchCd)

        Catch ex As Exception
            HandelException(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
