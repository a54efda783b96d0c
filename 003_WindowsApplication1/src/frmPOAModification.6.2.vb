' Loads a client's CDSL account holders and POA records into two DevExpress grids, fills the POA
' detail editors from the first POA row and binds that POA's scanned signature image to a picture
' editor. ShowCDSLGriddata drives the flow: holder query, holder grid layout, POA query (whose
' shape depends on mbdummyrecord), signature load, then POA grid layout. setCDSLGrids sets columns
' by position, so it must run after binding and its indexes must match the SELECT column order.
' Option Compare Text makes the string comparisons below case-insensitive, so "g" passes the G/B
' check.
Option Compare Text

Imports System.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils


Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When True, the POA query builds a draft view: CPOAID comes from the client code box, setup
    ''' and effective-from dates become today, remarks are blank, and rows carrying the delete flag
    ''' are not filtered out.
    ''' </summary>
    Private mbdummyrecord As Boolean

    ''' <summary>
    ''' Uses two separate Try blocks, so a failure while loading holders exits before the POA grid
    ''' is cleared or reloaded.
    ''' </summary>
    Private Sub ShowCDSLGriddata(ByVal mnNewCommonClientnumber As Int32)
        Dim lcsql As String, lcSt As String = ""
        Dim dt As New DataTable
        lcsql = ""
        lcSt = ""
        Try
            ' Discards the DataTable created on the declaration; dt is reassigned from
            ' LD_DataTable below.
            dt = Nothing

            lcsql = ""
            ' First branch always labels the primary holder '1', with the name taken from the
            ' client master; the (+) outer joins keep the row even when no POA record exists for
            ' holder 1, leaving CMASTERPOAID null.
            lcsql = lcsql & "SELECT '1' AS NHOLDERNO, TBLCLMAST.CCLIENTNAME ,TBLCDSLBOPOAHOLDER.CMASTERPOAID "
            lcsql = lcsql & "FROM TBLCLMAST, TBLCDSLBOPOAHOLDER "
            ' The client number is an Int32, so the concatenated text holds only digits and an
            ' optional minus sign.
            lcsql = lcsql & "WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = " & mnNewCommonClientnumber & " "
            lcsql = lcsql & "AND TBLCLMAST.NCOMMONCLIENTNUMBER=TBLCDSLBOPOAHOLDER.NCOMMONCLIENTNUMBER(+) "
            lcsql = lcsql & "AND TBLCDSLBOPOAHOLDER.NHOLDER(+)=1  "
            lcsql = lcsql & "UNION "
            ' Second and third holder names are built from first, middle and last name columns
            ' with RTRIM and single-space joins; each branch adds a row only when that holder's
            ' first name is neither null nor a single space, so a client with only a second holder
            ' yields rows '1' and '2'.
            lcsql = lcsql & "SELECT '2' AS NHOLDERNO,RTRIM(TBLCDSLCLSTHOLDER.CSHFIRSTNAME) || ' '||RTRIM(TBLCDSLCLSTHOLDER.CSHMIDDLENAME)||' ' ||RTRIM(TBLCDSLCLSTHOLDER.CSHLASTNAME ) as CCLIENTNAME ,TBLCDSLBOPOAHOLDER.CMASTERPOAID "
            lcsql = lcsql & "FROM TBLCDSLCLSTHOLDER, TBLCDSLBOPOAHOLDER "
            lcsql = lcsql & "WHERE TBLCDSLCLSTHOLDER.NCOMMONCLIENTNUMBER =" & mnNewCommonClientnumber & "  "
            lcsql = lcsql & "AND (TBLCDSLCLSTHOLDER.CSHFIRSTNAME IS NOT NULL AND TBLCDSLCLSTHOLDER.CSHFIRSTNAME !=' ') "
            lcsql = lcsql & "AND TBLCDSLCLSTHOLDER.NCOMMONCLIENTNUMBER=TBLCDSLBOPOAHOLDER.NCOMMONCLIENTNUMBER(+) "
            lcsql = lcsql & "AND TBLCDSLBOPOAHOLDER.NHOLDER(+)=2  "
            lcsql = lcsql & "UNION "
            lcsql = lcsql & "SELECT '3' AS NHOLDERNO,RTRIM(TBLCDSLCLSTHOLDER.CTHFIRSTNAME) || ' '||RTRIM(TBLCDSLCLSTHOLDER.CTHMIDDLENAME)||' ' ||RTRIM(TBLCDSLCLSTHOLDER.CTHLASTNAME ) as CCLIENTNAME ,TBLCDSLBOPOAHOLDER.CMASTERPOAID "
            lcsql = lcsql & "FROM TBLCDSLCLSTHOLDER, TBLCDSLBOPOAHOLDER "
            lcsql = lcsql & "WHERE TBLCDSLCLSTHOLDER.NCOMMONCLIENTNUMBER =" & mnNewCommonClientnumber & "  "
            lcsql = lcsql & "AND (TBLCDSLCLSTHOLDER.CTHFIRSTNAME IS NOT NULL AND TBLCDSLCLSTHOLDER.CTHFIRSTNAME !=' ') "
            lcsql = lcsql & "AND TBLCDSLCLSTHOLDER.NCOMMONCLIENTNUMBER=TBLCDSLBOPOAHOLDER.NCOMMONCLIENTNUMBER(+) "
            lcsql = lcsql & "AND TBLCDSLBOPOAHOLDER.NHOLDER(+)=3 "

            ' lcSt is passed in for error text but is not checked here.
            dt = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcSt)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' The grid is rebound only when rows come back; with an empty result it keeps
                    ' whatever data source it already had.
                    grConcdslholder.DataSource = dt.DefaultView
                End If
            End If


            'set detailed dp holder grid column header
            setCDSLGrids("CDSLHOLDER")
        Catch ex As Exception
            ' Exit Sub skips the POA section entirely, so the POA grid and detail editors keep
            ' their earlier contents.
            CatchOperations(ex, Nothing)
            Exit Sub
        End Try


        Try

            ' The POA grid is cleared up front, so unlike the holder grid it is left empty when
            ' the query returns no rows.
            grConcdslmasterpoa.DataSource = Nothing
            dt = Nothing
            If mbdummyrecord = False Then
                lcsql = ""
                ' Selects only rows whose CDELETEFLAG is not 'Y'; decode turns status S/M/D into
                ' Setup/Modify/Delete (anything else a blank), and the constant 0 as DEL feeds the
                ' checkbox column.
                lcsql = lcsql & "SELECT TBLCDSLBOPOAHOLDER.NHOLDER,TBLCDSLBOPOAHOLDER.CMASTERPOAID ,"
                lcsql = lcsql & " TBLCDSLBOPOAHOLDER.CPOAID ,"
                lcsql = lcsql & "TBLCDSLBOPOAHOLDER.CPOATOOPERATEACCOUNT,TBLCDSLBOPOAHOLDER.CGPABPAFLAG, "
                lcsql = lcsql & " TBLCDSLBOPOAHOLDER.DPOASETUPDATE,TBLCDSLBOPOAHOLDER.DEFFECTIVEFROMDATE, "
                lcsql = lcsql & " TBLCDSLBOPOAHOLDER.DEFFECTIVEENDDATE, TBLCDSLBOPOAHOLDER.CPOASTATUS,TBLCDSLBOPOAHOLDER.CREMARKS,decode(TBLCDSLBOPOAHOLDER.CCDSLSTATUS,'S','Setup','M','Modify','D','Delete',' ') as CCDSLSTATUS,0 as DEL "
                lcsql = lcsql & " FROM TBLCDSLBOPOAHOLDER "
                lcsql = lcsql & " WHERE TBLCDSLBOPOAHOLDER.NCOMMONCLIENTNUMBER=" & mnNewCommonClientnumber & " "
                lcsql = lcsql & " and TBLCDSLBOPOAHOLDER.CDELETEFLAG <> 'Y' "
            Else
                lcsql = ""
                lcsql = lcsql & "SELECT TBLCDSLBOPOAHOLDER.NHOLDER,TBLCDSLBOPOAHOLDER.CMASTERPOAID ,"
                ' Single quotes in the client code are doubled so the text stays a valid SQL
                ' string literal.
                lcsql = lcsql & " '" & ctxtclientcode.Text.Trim.Replace("'", "''") & "' as ""CPOAID"","
                lcsql = lcsql & "TBLCDSLBOPOAHOLDER.CPOATOOPERATEACCOUNT,TBLCDSLBOPOAHOLDER.CGPABPAFLAG, "
                ' The to_char/to_date round trip drops the time part of sysdate, giving today at
                ' midnight for both dates.
                lcsql = lcsql & " to_date(to_char(sysdate,'dd/mm/yyyy'),'dd/mm/yyyy') as DPOASETUPDATE,to_date(to_char(sysdate,'dd/mm/yyyy'),'dd/mm/yyyy') as DEFFECTIVEFROMDATE, "
                lcsql = lcsql & " TBLCDSLBOPOAHOLDER.DEFFECTIVEENDDATE, TBLCDSLBOPOAHOLDER.CPOASTATUS,' ' as CREMARKS,decode(TBLCDSLBOPOAHOLDER.CCDSLSTATUS,'S','Setup','M','Modify','D','Delete',' ') as CCDSLSTATUS,0 as DEL "
                lcsql = lcsql & " FROM TBLCDSLBOPOAHOLDER "
                lcsql = lcsql & " WHERE TBLCDSLBOPOAHOLDER.NCOMMONCLIENTNUMBER=" & mnNewCommonClientnumber & " "

            End If
            dt = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcSt)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    grConcdslmasterpoa.DataSource = dt.DefaultView
                    ' The first grid row drives the detail editors; the signature lookup uses that
                    ' row's master POA id.
                    Me.ShowscannedBosign(grvwcdslmasterpoa.GetRowCellValue(0, "CMASTERPOAID").ToString, 0, "PoaAssignmentForPOA", "")
                    ctxtcdslpoaoperatoracflag.Text = grvwcdslmasterpoa.GetRowCellValue(0, "CPOATOOPERATEACCOUNT").ToString
                    ' The setup POA id is copied from the POA id text box, not from the grid row.
                    ctxtcdslsetuppoaid.Text = ctxtcdslpoaid.Text
                    ctxtcdslpoagpabpaflag.Text = grvwcdslmasterpoa.GetRowCellValue(0, "CGPABPAFLAG").ToString
                    ' The IsDate test decides the result: a date is shown as dd/MM/yyyy, anything
                    ' else as the blank mask "  /  /    ".
                    If Not IsDBNull(grvwcdslmasterpoa.GetRowCellValue(0, "DPOASETUPDATE").ToString.Trim) Then ddpcdslpoasetupdate.Text = IIf(IsDate(grvwcdslmasterpoa.GetRowCellValue(0, "DPOASETUPDATE")), Format(grvwcdslmasterpoa.GetRowCellValue(0, "DPOASETUPDATE"), "dd/MM/yyyy"), "  /  /    ")
                    If Not IsDBNull(grvwcdslmasterpoa.GetRowCellValue(0, "DEFFECTIVEFROMDATE").ToString.Trim) Then ddpcdslpoaeffectivefrom.Text = IIf(IsDate(grvwcdslmasterpoa.GetRowCellValue(0, "DEFFECTIVEFROMDATE")), Format(grvwcdslmasterpoa.GetRowCellValue(0, "DEFFECTIVEFROMDATE"), "dd/MM/yyyy"), "  /  /    ")
                    ' The end date also needs non-empty text; when it is empty the effective-upto
                    ' editor keeps its previous value.
                    If Not IsDBNull(grvwcdslmasterpoa.GetRowCellValue(0, "DEFFECTIVEENDDATE").ToString.Trim) And grvwcdslmasterpoa.GetRowCellValue(0, "DEFFECTIVEENDDATE").ToString.Trim <> "" Then ddpcdslpoaeffectiveupto.Text = IIf(IsDate(grvwcdslmasterpoa.GetRowCellValue(0, "DEFFECTIVEENDDATE")), Format(grvwcdslmasterpoa.GetRowCellValue(0, "DEFFECTIVEENDDATE"), "dd/MM/yyyy"), "  /  /    ")
                    ctxtcdslpoaoremarks.Text = grvwcdslmasterpoa.GetRowCellValue(0, "CREMARKS").ToString

                End If
            End If
            Me.SetRepoGridLookupEdit("Repolecdslmasterpoa", " ", "N")
            Me.SetRepoGridLookupEdit("Repolecdslholder", " ", "N")

            ' Layout runs after binding because setCDSLGrids addresses columns 0 to 11, which
            ' exist only once the query result is bound.
            setCDSLGrids("CDSLMASTERPOA")
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Does work only for the "PoaAssignmentForPOA" option and only when gcCdslconnection is "Y";
    ''' lcclientcode carries a master POA id in that case.
    ''' </summary>
    Private Sub ShowscannedBosign(ByRef lcclientcode As String, ByVal lnclnumber As Int32, ByRef lcOption As String, Optional ByVal lccalledfrom As String = "")
        Dim lcerror As String = "", lcst1 As String = ""
        Dim xldt As DataTable

        Try
            Select Case lcOption
                Case "PoaAssignmentForPOA"
                    If gcCdslconnection = "Y" Then
                        ' Existing bindings are removed first, since adding a second binding on
                        ' EditValue to the same control raises an exception in WinForms.
                        picCDSLPOASign.DataBindings.Clear()
                        lcst1 = ""
                        lcst1 = lcst1 & "SELECT TBLCDSLPOAMULTIPLESIGNS.CPOAINTERNALREFID, TBLCDSLPOAMULTIPLESIGNS.PSCANNEDIMAGE, TBLCDSLPOAMULTIPLESIGNS.CSIGNSCANNED "
                        lcst1 = lcst1 & "FROM TBLCDSLPOAMULTIPLESIGNS "
                        lcst1 = lcst1 & "WHERE TBLCDSLPOAMULTIPLESIGNS.cmasterpoaid= '" & lcclientcode.Replace("'", "''") & "' "
                        lcst1 = lcst1 & "and TBLCDSLPOAMULTIPLESIGNS.NDPID = " & gNdpid & " "
                        xldt = LD_DataTable(lcst1, gcUserId, gcUserPass, gcDataString(0), lcerror)
                        ' A result text starting with "99" is treated as success; any other prefix
                        ' shows the text after the two-character code and leaves the picture
                        ' unbound. A text shorter than two characters makes Substring throw, which
                        ' the Catch passes to CatchOperations.
                        If lcerror.Substring(0, 2) <> "99" Then XtraMessageBox.Show(lcerror.Substring(2), "ZENSATRO -  ShowScannedBoSign ", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
                        ' Binding to the DataTable shows PSCANNEDIMAGE from its current row, which
                        ' is the first row after loading.
                        picCDSLPOASign.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", xldt, "PSCANNEDIMAGE"))
                    End If
            End Select
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The check applies only while mcUact is non-empty and an operator-account flag has been
    ''' entered; then the G/B flag must be G or B.
    ''' </summary>
    Private Sub ctxtcdslpoagpabpaflag_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslpoagpabpaflag.Validating
        Try
            If mcUact = "" Then Exit Sub
            If ctxtcdslpoaoperatoracflag.Text = "" Then
            Else
                If ctxtcdslpoagpabpaflag.Text <> "G" And ctxtcdslpoagpabpaflag.Text <> "B" Then
                    XtraMessageBox.Show("Enter G/B", "ZENSATRO -  Error")
                    ' Cancel keeps the edit from being accepted, but focus is then sent to the
                    ' operator-account flag editor rather than this one.
                    e.Cancel = True
                    ctxtcdslpoaoperatoracflag.Focus()
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are addressed by index, so reordering the SELECT lists in ShowCDSLGriddata breaks
    ''' the captions and editors; an unknown grid name falls through the Select Case and changes
    ''' nothing.
    ''' </summary>
    Private Sub setCDSLGrids(ByVal lcgridname As String)
        Dim lcSt As String = ""
        Dim lcError As String = ""

        Try

            '-----------------Master POA for CDSL------------------
            Select Case lcgridname

                Case "CDSLMASTERPOA"
                    With grvwcdslmasterpoa
                        .Columns.Item(0).Caption = "Holder"
                        .Columns.Item(0).Width = 5
                        .Columns.Item(0).FieldName = "NHOLDER"
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        ' Holder and master ID cells use lookup editors, so they show lookup text
                        ' rather than the raw stored value.
                        .Columns.Item(0).ColumnEdit = repolecdslholder
                        .Columns.Item(1).Caption = "Master ID"
                        .Columns.Item(1).Width = 15
                        .Columns.Item(1).FieldName = "CMASTERPOAID"
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns.Item(1).ColumnEdit = repolecdslmasterpoa
                        .Columns.Item(2).Caption = "POA ID"
                        .Columns.Item(2).Width = 10
                        .Columns.Item(2).FieldName = "CPOAID"
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns.Item(3).Caption = "POA Op A/c"
                        .Columns.Item(3).Width = 10
                        .Columns.Item(3).FieldName = "CPOATOOPERATEACCOUNT"
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns.Item(3).ColumnEdit = repoleYorN
                        .Columns.Item(4).Caption = "G/B"
                        .Columns.Item(4).Width = 8
                        .Columns.Item(4).FieldName = "CGPABPAFLAG"
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns.Item(4).ColumnEdit = repoleGpabpa
                        .Columns.Item(5).Caption = "Setup Dt."
                        .Columns.Item(5).Width = 10
                        .Columns.Item(5).FieldName = "DPOASETUPDATE"
                        .Columns.Item(5).DisplayFormat.FormatType = FormatType.DateTime
                        .Columns.Item(6).Caption = "Eff.Frm Dt."
                        .Columns.Item(6).Width = 10
                        .Columns.Item(6).FieldName = "DEFFECTIVEFROMDATE"
                        .Columns.Item(6).DisplayFormat.FormatType = FormatType.DateTime
                        .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        'DEFFECTIVEENDDATE
                        .Columns.Item(7).Caption = "Eff.to Dt."
                        .Columns.Item(7).Width = 10
                        .Columns.Item(7).FieldName = "DEFFECTIVEENDDATE"
                        .Columns.Item(7).DisplayFormat.FormatType = FormatType.DateTime
                        .Columns.Item(8).Caption = "POA"
                        .Columns.Item(8).Width = 8
                        .Columns.Item(8).FieldName = "CPOASTATUS"
                        .Columns.Item(8).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns.Item(8).ColumnEdit = repolepoastatus
                        .Columns.Item(9).Caption = "Remark"
                        .Columns.Item(9).Width = 30
                        .Columns.Item(9).FieldName = "CREMARKS"
                        .Columns.Item(9).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns.Item(10).Caption = "Upload Status"
                        .Columns.Item(10).Width = 30
                        .Columns.Item(10).FieldName = "CCDSLSTATUS"
                        .Columns.Item(10).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns.Item(11).Caption = "DEL"
                        .Columns.Item(11).Width = 20
                        .Columns.Item(11).FieldName = "DEL"
                        ' DEL is bound to the constant 0 column from the query, shown through the
                        ' repochkld editor.
                        .Columns.Item(11).ColumnEdit = repochkld

                        ' BestFitColumns resizes columns to their content after the fixed widths
                        ' above are set; the holder grid gets no best-fit, so its widths 25, 100
                        ' and 100 stay as set.
                        .BestFitColumns()

                    End With
                Case "CDSLHOLDER"
                    With grvwcdslholder
                        .Columns.Item(0).Caption = "Sr"
                        .Columns.Item(0).Width = 25
                        .Columns.Item(0).FieldName = "NHOLDERNO"
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                        .Columns.Item(1).Caption = "Account Holder"
                        .Columns.Item(1).Width = 100
                        .Columns.Item(1).FieldName = "CCLIENTNAME"
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns.Item(2).Caption = "POA ID"
                        .Columns.Item(2).Width = 100
                        .Columns.Item(2).FieldName = "CMASTERPOAID"
                        ' The POA ID column in the holder grid is read-only, while name and serial
                        ' columns keep the view's default edit setting.
                        .Columns.Item(2).OptionsColumn.AllowEdit = False
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default

                    End With

            End Select

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

End Class
