' Handles two steps of the POA modification form: validating the CDSL POA id box, and transmitting
' the entered POA details to CDSL through a stored procedure. Validation either clears and locks
' the detail fields, or seeds the holder and master POA grids with one-row placeholder tables from
' DUAL. It also copies the id into ctxtcdslsetuppoaid, which the transmit handler later reads
' along with the date pickers and flag boxes. Both handlers share the global login settings
' gcUserId, gcUserPass and gcDataString(0), and send every exception to CatchOperations. Option
' Compare Text makes string comparisons in this file, such as the "MasterInfo" test,
' case-insensitive.
Option Compare Text

Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Collections.ArrayList
Imports System.Collections

Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs after the POA id box passes validation. A blank id empties and disables the detail
    ''' fields and unbinds the master grid. A non-blank id makes the master grid editable, gives the
    ''' holder grid a first row numbered 1, and gives the master grid at least one row.
    ''' </summary>
    Private Sub ctxtcdslpoaid_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtcdslpoaid.Validated

        Dim lcerrString As String = ""
        Dim lcsql As String = ""

        Dim lntbl As DataTable
        Try
            ' An empty mcUact makes the whole handler do nothing, including the 0017 block further
            ' down.
            If mcUact = "" Then Exit Sub

            If ctxtcdslpoaid.Text = "" Then
                ctxtcdslsetuppoaid.Text = ""
                ddpcdslpoaeffectivefrom.Text = ""
                ddpcdslpoasetupdate.Text = ""
                ddpcdslpoaeffectiveupto.Text = ""
                ctxtcdslpoagpabpaflag.Text = ""
                ctxtcdslpoaoremarks.Text = ""
                ctxtcdslpoaoperatoracflag.Text = ""
                ctxtcdslpoaoperatoracflag.Text = ""
                ddpcdslpoaeffectivefrom.Enabled = False
                ddpcdslpoasetupdate.Enabled = False
                ddpcdslpoaeffectiveupto.Enabled = False
                ctxtcdslsetuppoaid.Enabled = False
                ctxtcdslpoagpabpaflag.Enabled = False
                ctxtcdslpoaoremarks.Enabled = False
                ctxtcdslpoaoperatoracflag.Enabled = False

                ' Unbinding the master grid drops all of its rows, so the next non-blank id starts
                ' again from the one-row template below.
                grConcdslmasterpoa.DataSource = Nothing
                grvwcdslmasterpoa.OptionsBehavior.Editable = False
                grConcdslholder.Enabled = True
                grvwcdslholder.OptionsBehavior.Editable = False

            Else


                ' Enabling Group
                grpcdslpoadetails.Enabled = True

                ' sender is typed Object, so .text is resolved by late binding at run time. Here
                ' the sender is ctxtcdslpoaid, so this copies the typed id.
                ctxtcdslsetuppoaid.Text = sender.text
                ddpcdslpoaeffectivefrom.Enabled = False
                ddpcdslpoasetupdate.Enabled = False
                ddpcdslpoaeffectiveupto.Enabled = False
                ctxtcdslsetuppoaid.Enabled = False
                ctxtcdslpoagpabpaflag.Enabled = False
                ctxtcdslpoaoremarks.Enabled = False
                ctxtcdslpoaoperatoracflag.Enabled = False
                grvwcdslmasterpoa.OptionsBehavior.Editable = True
                grvwcdslholder.OptionsBehavior.Editable = False


                ' The placeholder query returns one row with blank columns, and its NHOLDERNO is
                ' then set to 1. This happens when the holder view is unbound or when its first
                ' row has a blank holder number.
                If (Not grvwcdslholder.DataSource Is Nothing) Then
                    If grvwcdslholder.GetRowCellValue(0, "NHOLDERNO").ToString().Trim() = "" Then
                        lntbl = LD_DataTable("SELECT ' ' AS NHOLDERNO, ' ' AS CCLIENTNAME,' ' AS CMASTERPOAID FROM DUAL ", gcUserId, gcUserPass, gcDataString(0), lcerrString)
                        grConcdslholder.DataSource = lntbl.DefaultView
                        grvwcdslholder.SetRowCellValue(0, "NHOLDERNO", 1)
                    End If
                Else
                    lntbl = LD_DataTable("SELECT ' ' AS NHOLDERNO, ' ' AS CCLIENTNAME,' ' AS CMASTERPOAID FROM DUAL ", gcUserId, gcUserPass, gcDataString(0), lcerrString)
                    grConcdslholder.DataSource = lntbl.DefaultView
                    grvwcdslholder.SetRowCellValue(0, "NHOLDERNO", 1)
                End If
                ' Runs in both cases, so an existing first holder row also gets the current client
                ' name.
                grvwcdslholder.SetRowCellValue(0, "CCLIENTNAME", ctxtClientName.Text.Trim)
                lntbl = Nothing

                ' An empty master grid is bound to a one-row template with DEL set to 0. Otherwise
                ' every existing row is given the typed id as its CPOAID.
                If grvwcdslmasterpoa.RowCount = 0 Then
                    lcsql = "SELECT ' ' AS NHOLDER,' ' AS CMASTERPOAID,' ' AS CPOAID, "
                    lcsql += "' ' AS CPOATOOPERATEACCOUNT, ' ' AS CGPABPAFLAG,' ' AS DPOASETUPDATE,' ' AS DEFFECTIVEFROMDATE, "
                    lcsql += "'' AS DEFFECTIVEENDDATE, ' ' AS CPOASTATUS ,' ' AS CREMARKS,' ' as CCDSLSTATUS,0 as DEL "
                    lcsql += "FROM DUAL"
                    lntbl = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrString)
                    grConcdslmasterpoa.DataSource = lntbl.DefaultView
                    lntbl = Nothing
                Else
                    If grvwcdslmasterpoa.RowCount > 0 Then
                        For lnMnuRow = 0 To Me.grvwcdslmasterpoa.RowCount - 1
                            Me.grvwcdslmasterpoa.SetRowCellValue(lnMnuRow, "CPOAID", sender.text)
                        Next
                    End If
                End If
                Call SetRepoGridLookupEdit("Repolecdslmasterpoa", " ", "N")

                ' In MasterInfo mode, today's date is stamped as dd/MM/yyyy text into the setup
                ' and effective-from columns. The loop stops at the first row whose NHOLDER is
                ' Nothing or DBNull, so with rows 0 to 2 and a null at row 1, only row 0 is
                ' stamped. The template's NHOLDER is a space, not null, so it does get stamped.
                If gcClmastOption = "MasterInfo" Then
                    If grvwcdslmasterpoa.RowCount > 0 Then
                        For lnMnuRow = 0 To Me.grvwcdslmasterpoa.RowCount - 1
                            If Me.grvwcdslmasterpoa.GetRowCellValue(lnMnuRow, "NHOLDER") Is Nothing Then Exit For
                            If IsDBNull(Me.grvwcdslmasterpoa.GetRowCellValue(lnMnuRow, "NHOLDER")) Then Exit For

                            Me.grvwcdslmasterpoa.SetRowCellValue(lnMnuRow, "DPOASETUPDATE", Format(Now(), "dd/MM/yyyy"))
                            Me.grvwcdslmasterpoa.SetRowCellValue(lnMnuRow, "DEFFECTIVEFROMDATE", Format(Now(), "dd/MM/yyyy"))
                        Next
                    End If
                End If
            End If
            ' When gCompanyinfo(16) is "0017" and the id is not blank, this block runs. It
            ' repeats the setup and stamps the dates without the MasterInfo check.
            If gCompanyinfo(16) = "0017" AndAlso ctxtcdslpoaid.Text <> "" Then
                grpcdslpoadetails.Enabled = True

                ctxtcdslsetuppoaid.Text = sender.text
                ddpcdslpoaeffectivefrom.Enabled = False
                ddpcdslpoasetupdate.Enabled = False
                ddpcdslpoaeffectiveupto.Enabled = False
                ctxtcdslsetuppoaid.Enabled = False
                ctxtcdslpoagpabpaflag.Enabled = False
                ctxtcdslpoaoremarks.Enabled = False
                ctxtcdslpoaoperatoracflag.Enabled = False
                grvwcdslmasterpoa.OptionsBehavior.Editable = True
                grvwcdslholder.OptionsBehavior.Editable = False

                ' Unlike the main branch, this read of row 0 does not check the holder grid's data
                ' source first. Here the client name is written only when the placeholder row is
                ' created.
                If grvwcdslholder.GetRowCellValue(0, "NHOLDERNO").ToString().Trim() = "" Then
                    lntbl = LD_DataTable("SELECT ' ' AS NHOLDERNO, ' ' AS CCLIENTNAME,' ' AS CMASTERPOAID FROM DUAL ", gcUserId, gcUserPass, gcDataString(0), lcerrString)
                    grConcdslholder.DataSource = lntbl.DefaultView
                    grvwcdslholder.SetRowCellValue(0, "NHOLDERNO", 1)
                    grvwcdslholder.SetRowCellValue(0, "CCLIENTNAME", ctxtClientName.Text.Trim)
                    lntbl = Nothing

                End If

                ' Existing master rows keep their CPOAID on this path; only an empty grid receives
                ' the template.
                If grvwcdslmasterpoa.RowCount = 0 Then
                    lcsql = "SELECT ' ' AS NHOLDER,' ' AS CMASTERPOAID,' ' AS CPOAID, "
                    lcsql += "' ' AS CPOATOOPERATEACCOUNT, ' ' AS CGPABPAFLAG,' ' AS DPOASETUPDATE,'' AS DEFFECTIVEFROMDATE, "
                    lcsql += "'' AS DEFFECTIVEENDDATE, ' ' AS CPOASTATUS ,' ' AS CREMARKS,' ' as CCDSLSTATUS,0 as DEL "
                    lcsql += "FROM DUAL"
                    lntbl = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcerrString)
                    grConcdslmasterpoa.DataSource = lntbl.DefaultView
                    lntbl = Nothing
                End If

                Call SetRepoGridLookupEdit("Repolecdslmasterpoa", " ", "N")
                ' The stamping follows the same stop-at-first-null-NHOLDER rule as the MasterInfo
                ' loop, but runs whatever gcClmastOption holds.
                With grvwcdslmasterpoa
                    If .RowCount > 0 Then
                        For lnMnuRow = 0 To .RowCount - 1
                            If .GetRowCellValue(lnMnuRow, "NHOLDER") Is Nothing Then Exit For
                            If IsDBNull(.GetRowCellValue(lnMnuRow, "NHOLDER")) Then Exit For

                            .SetRowCellValue(lnMnuRow, "DPOASETUPDATE", Format(Now(), "dd/MM/yyyy"))
                            .SetRowCellValue(lnMnuRow, "DEFFECTIVEFROMDATE", Format(Now(), "dd/MM/yyyy"))
                        Next
                    End If
                End With
            End If
        Catch ex As Exception
            ' Any exception skips the remaining steps, so the controls can be left partly updated.
            CatchOperations(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Transmits the on-screen POA details for mncomclnumber. It checks the CDSL status, asks
    ''' Yes/No/Cancel, and only on Yes runs sp_poatransmit. It then reads the procedure's text
    ''' result for a success prefix.
    ''' </summary>
    Private Sub btnTransmitInLD_Click(sender As Object, e As EventArgs) Handles btnTransmitInLD.Click

        ' Purpose: For POA MOdify

        Dim lnMsg As String
        Dim lcerrMessage As String

        Try


            ' Stops before any prompt when IsCDSLActive reports False for the common client
            ' number.
            If IsCDSLActive(mncomclnumber) = False Then
                XtraMessageBox.Show("Can Not Transmit to CDSL , Status is Closed")
                Exit Sub
            End If
            ' lnMsg is declared String, so the DialogResult is held as text and converted back
            ' when compared in the Select Case below.
            lnMsg = XtraMessageBox.Show("Do You Want To Transmit In CDSL", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)

            Select Case lnMsg
                Case Windows.Forms.DialogResult.Yes
                    '' call transmit
                    WaitForm.Instance("Saving...", Me) = True
                    ' Each entry packs a parameter name, a direction letter, a type letter and a
                    ' value, separated by ¥. The first entry is the output oresult with no value;
                    ' all the others are inputs built from the form's fields.
                    Dim larrInputParam As New ArrayList
                    With larrInputParam
                        .Add("oresult¥O¥C¥")
                        .Add("incommonclientnumber¥I¥N¥" + CStr(mncomclnumber))
                        .Add("idpoasetupdate¥I¥C¥" + ddpcdslpoasetupdate.Text.ToString.Trim())
                        .Add("icclpoaid¥I¥C¥" + ctxtcdslsetuppoaid.Text.ToString.Trim())
                        .Add("icpoatooperateaccount¥I¥C¥" + ctxtcdslpoaoperatoracflag.Text.ToString.Trim())
                        .Add("ideffectivefromdate¥I¥C¥" + ddpcdslpoaeffectivefrom.Text.ToString.Trim())
                        .Add("ideffectiveenddate¥I¥C¥" + ddpcdslpoaeffectiveupto.Text.ToString.Trim())
                        .Add("icgpabpaflag¥I¥C¥" + ctxtcdslpoagpabpaflag.Text.ToString.Trim())
                        ' Remarks are read from EditValue, while every other field is read from
                        ' Text.
                        .Add("icremarks¥I¥C¥" + ctxtcdslpoaoremarks.EditValue.ToString.Trim())
                        .Add("icfilename¥I¥C¥" + mfileCDSLBoPOA)
                        .Add("icfiledirectory¥I¥C¥" + gcOutputfolder)
                        ' The delete flag is always sent as N from this button.
                        .Add("icpoadelflag¥I¥C¥" + "N")
                    End With

                    ' Dates go to the procedure exactly as the pickers display them, trimmed but
                    ' not converted.
                    lcerrMessage = LD_ExecProcedure("ZENSATRO.pk_cdslmodifytransmit.sp_poatransmit", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1)
                    ' The wait form is closed before the result is inspected, whatever the
                    ' outcome.
                    WaitForm.Instance("Loading...") = False
                    ' A result starting with 99 means success. Any other prefix shows the message
                    ' after the first two characters, so a result of 01Bad date displays Bad date.
                    ' A result shorter than two characters makes Substring throw, and that lands
                    ' in the Catch below.
                    If (lcerrMessage.Substring(0, 2) <> "99") Then  'When Some Error Occured
                        XtraMessageBox.Show(lcerrMessage.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    XtraMessageBox.Show("Transmitted Sucessfully", "Save")
                    ' After a successful send the button is disabled, so the same details cannot
                    ' be sent again from it on this form.
                    btnTransmitInLD.Enabled = False


                ' Answering No leaves without calling the procedure. Cancel falls through to the
                ' same result.
                Case Windows.Forms.DialogResult.No
                    '' QUIT
                    Exit Sub

                Case Windows.Forms.DialogResult.Cancel
                    ''nothing
            End Select

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Gives IMenuDetails the mnuPOAmodification item of frmMenu as this form's menu entry.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuPOAmodification
        End Get
    End Property

    ' Go to Browse Mode
    Private Delegate Sub frmBrowseEventHandler()

    ' Go to Edit mode
    Private Delegate Sub frmEditEventHandler()

    ' Close the Form
    Private Delegate Sub frmExitEventHandler()

    ' Search Data
    Private Delegate Sub frmFindEventHandler()

    ' Restore the Data
    Private Delegate Sub frmRefreshEventHandler()

    ' Save Data
    Private Delegate Sub frmSaveEventHandler()

End Class
