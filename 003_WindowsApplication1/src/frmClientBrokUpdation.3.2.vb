' Handles the edit, exit, refresh and save toolbar events of the client brokerage update form.
' Edit confirms the client exists, unlocks the brokerage grids and sets mcUact to "U". Refresh
' clears the form, restores the toolbar and reloads the current client. Save calls GenerateFile,
' uploads five named files by FTP, deletes the local copies and passes the file names to a stored
' procedure, then locks the grids again. Option Compare Text makes every string comparison here
' case-insensitive, including the toolbar item name checks.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls


Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Locals"
#End Region
    Private Sub frmClientBrokUpdation_frmEdit() Handles Me.frmEdit

        Dim lcStr As String = ""

        Dim lcErrmsg As String = ""
        Dim lobjClientForBrokerage As DataTable
        Dim objLDcommFunc As LDcommonFunctions = New LDcommonFunctions
        Dim btoolbar As LDToolBar = New LDToolBar
        Dim item As Object
        Try
            Cursor = Cursors.WaitCursor

            pTmString = ""
            'check for empty form
            If ctxtclientcode.Text = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Nothing to Edit", "ZENSATRO - " & Text)
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            lcStr = ""
            ' Doubling single quotes keeps the client code inside the SQL literal, so AB'C is sent
            ' as 'AB''C'.
            lcStr = lcStr & "Select ncommonclientnumber from tblclmast where cclientcode='" & ctxtclientcode.Text.Trim().Replace("'", "''") & "' "
            lobjClientForBrokerage = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
            ' A failed query and a client with no row are treated alike, and the form is left
            ' unchanged.
            If lobjClientForBrokerage Is Nothing OrElse lobjClientForBrokerage.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Record not found", "ZENSATRO - " & Text)
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            EnableDisablegrids(True)
            mcUact = "U"
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

            ' Items are late bound; disabling Refresh and Exit while editing leaves Save as the
            ' way out of edit mode.
            For Each item In brMainMenu.Items
                If item.name = "Refresh" Or item.name = "Exit" Then
                    item.enabled = False
                End If
            Next
            DNFillDisplay.Enabled = False
            mbjobbbrok = True
            mbdelbrok = True
            mbturnbrok = True
            mbextrabrok = True

            ctxtclientcode.Enabled = False
            ' The account type is read before its control is locked; a non-numeric EditValue makes
            ' CInt throw, which the Catch handles.
            mnaccounttype = CInt(leAcType.EditValue)
            leAcType.Enabled = False
            ctxtClientName.Enabled = False
            BtnRefresh.Enabled = True
            btnTransmitInLD.Enabled = False
            ' A Nothing firm value throws on ToString and is caught below.
            SetRepoGridLookupEdit("CyteVo", leFirm.EditValue.ToString.Trim(), "N")
            Cursor = Cursors.Arrow
        Catch ex As Exception
            ' Every exit path resets the cursor, since the early Exit Subs also set it by hand.
            Cursor = Cursors.Arrow
            CatchOperations(ex, Nothing)
        End Try

    End Sub
    Private Sub frmClientBrokUpdation_frmExit() Handles Me.frmExit

        Try
            ' Only a Yes answer re-enables the main menu entries and closes the form; any other
            ' answer leaves everything as it was.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.IsExiting = True
                Me.mbFormClose = True
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuClientBrokUpdation.Enabled = True
                End With

                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub frmClientBrokUpdation_frmRefresh() Handles Me.frmRefresh
        Dim item As Object
        Try
            WaitForm.Instance("Refreshing...", Me) = True
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' This is the reverse of edit mode: Save is disabled and every other item, Refresh and
            ' Exit included, is enabled again.
            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            FillDNFillDisplay()
            DNFillDisplay.Enabled = True
            showClientDetails(mcclientcode)

            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmClientBrokUpdation_frmSave() Handles Me.frmSave

        Dim myString As String
        Dim lccmString As String
        Try
            ' The files are generated before the prompt, so this runs even when the user answers
            ' No or Cancel.
            GenerateFile()
            ' CStr gives the numeric value of the result, so Yes becomes "6" and compares equal to
            ' vbYes.
            myString = CStr(XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel))
            If (myString = vbYes) Then
                ' The uploads run in order and any failure stops the save silently, before any
                ' local file is deleted or the procedure is called.
                If (Ftptransfer(gcLocalOutPutFolder, mFileProduct) = False) Then
                    Exit Sub
                End If
                If (Ftptransfer(gcLocalOutPutFolder, mfilejob) = False) Then
                    Exit Sub
                End If
                If (Ftptransfer(gcLocalOutPutFolder, mfiledel) = False) Then
                    Exit Sub
                End If
                If (Ftptransfer(gcLocalOutPutFolder, mfileextra) = False) Then
                    Exit Sub
                End If
                If (Ftptransfer(gcLocalOutPutFolder, mfileturn) = False) Then
                    Exit Sub
                End If
                ' Local files are deleted only after all five uploads have succeeded.
                Kill(gcLocalOutPutFolder + "\" + mFileProduct)
                Kill(gcLocalOutPutFolder + "\" + mfilejob)
                Kill(gcLocalOutPutFolder + "\" + mfiledel)
                Kill(gcLocalOutPutFolder + "\" + mfileturn)
                Kill(gcLocalOutPutFolder + "\" + mfileextra)


                ' Each entry packs a parameter name, its direction (O or I), a type code and a
                ' value, separated by ¥.
                Dim alparameter As ArrayList = New ArrayList
                With alparameter
                    .Add("oresult¥O¥C¥")
                    .Add("icuact¥I¥C¥" + mcUact)

                    .Add("incommonclientnumber¥I¥N¥" + CStr(mncomclnumber))

                    .Add("icfileproduct¥I¥C¥" + mFileProduct)
                    .Add("icfilejobbing¥I¥C¥" + mfilejob)
                    .Add("icfiledelivery¥I¥C¥" + mfiledel)
                    .Add("icfileturnover¥I¥C¥" + mfileturn)
                    .Add("icfileextra¥I¥C¥" + mfileextra)
                    .Add("icfiledirectory¥I¥C¥" + gcOutputfolder)
                    .Add("icfirmnumber¥I¥C¥" + leFirm.EditValue.ToString())

                End With
                lccmString = CStr(LD_ExecProcedure("ZENSATRO.PK_MODIFICATIONMASTER.sp_updateBrokDetails", alparameter, gcUserId, gcUserPass, gcDataString(0), 1))
                ' The first two characters are a status code and the rest is the message;
                ' "99Saved" counts as success and shows "Saved". A result shorter than two
                ' characters throws and is caught.
                If lccmString.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lccmString.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' On failure the grids stay unlocked and transmission stays disabled, so the
                    ' user can correct the data and save again.
                    Return
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(lccmString.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    refreshForm()
                End If

            ElseIf (myString = vbNo) Then
                Exit Sub
            ElseIf (myString = vbCancel) Then
                ' Cancel refreshes the form and then falls through to re-enable transmission; No
                ' exits and keeps edit mode.
                refreshForm()
            End If
            btnTransmitInLD.Enabled = True

            EnableDisablegrids(False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
