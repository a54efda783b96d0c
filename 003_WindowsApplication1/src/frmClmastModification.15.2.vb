Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    'check if all the mandatory fields of segment and segment details is not blank.
    Private Function checkMandatorySegmentdetails() As Boolean
        ' The unchecked branches below read Rows(0) of moaddressconDataTable and
        ' moOtherdetailsdatatable, so the loaders are called first whenever a cache is still
        ' Nothing.
        If moaddressconDataTable Is Nothing Then
            ShowAddressContactdetails()
        End If
        If moOtherdetailsdatatable Is Nothing Then
            showOtherdetails()
        End If

        ' A checked box means the user is editing, so the live controls in lousrClientDetails are
        ' checked. An unchecked box falls back to the stored first row. Any one of the nine blank
        ' values fails validation with a single message.
        If chkClientDetails.Checked = True Then
            If lousrClientDetails.lefatherprefix.EditValue = "" _
            Or lousrClientDetails.lefatherspouse.EditValue = "" _
            Or lousrClientDetails.ctxtFatherHusbandname.Text.Trim() = "" _
            Or lousrClientDetails.ctxtMothersMaidenName.Text.Trim() = "" _
            Or lousrClientDetails.leGender.EditValue = "" _
            Or lousrClientDetails.leMaritalStatus.EditValue = "" _
            Or lousrClientDetails.leOccupation.EditValue = "" _
            Or lousrClientDetails.ctxtNameasperpan.Text.Trim() = "" _
            Or lousrClientDetails.lestockkaf.EditValue = "" Then
                XtraMessageBox.Show("Please Enter all details in Client Details", "Segment Validation")
                Return False
            Else
                ' The KRA status and KRA date are only required when lestockkaf shows "Yes".
                ' Because of Option Compare Text, "YES" also triggers the check.
                If lousrClientDetails.lestockkaf.Text = "Yes" Then
                    If lousrClientDetails.lestockkrastatus.Text.ToString.Trim = "" Or lousrClientDetails.ddpstockkradate.Text = "" Then
                        XtraMessageBox.Show("Please Enter KRA status amd Kra Date in Client Details", "Segment Validation")
                        Return False
                    End If
                End If
            End If
        Else
            ' ToString on a DBNull column gives an empty string, so NULL database values count as
            ' blank here just like empty text.
            If moaddressconDataTable.Rows(0).Item("CFATHERORSPOUSEPREFIX").ToString.Trim = "" _
            Or moaddressconDataTable.Rows(0).Item("CFATHERSPOUSEFLAG").ToString.Trim = "" _
            Or moaddressconDataTable.Rows(0).Item("CFATHERHUSBANDNAME").ToString.Trim = "" _
            Or moaddressconDataTable.Rows(0).Item("CMOTHERSMAIDENNAME").ToString.Trim = "" _
            Or moaddressconDataTable.Rows(0).Item("CGENDERCODE").ToString.Trim = "" _
            Or moaddressconDataTable.Rows(0).Item("CMARITALSTATUSCODE").ToString.Trim = "" _
            Or moaddressconDataTable.Rows(0).Item("COCCUPATIONCODE").ToString.Trim = "" _
            Or moaddressconDataTable.Rows(0).Item("CNAMEASPERPAN").ToString.Trim = "" _
            Or moaddressconDataTable.Rows(0).Item("CKAFFLAG").ToString.Trim = "" Then
                XtraMessageBox.Show("Please Enter all details in Client Details", "Segment Validation")
                ' Both answers return False. Answering Yes also enables and checks
                ' chkClientDetails, so the next validation runs against the editable controls
                ' instead of the stored row.
                If (XtraMessageBox.Show("Do you want to change Client Details ", "ZENSATRO - Validation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    chkClientDetails.Enabled = True
                    chkClientDetails.Checked = True
                    Return False
                Else
                    Return False
                End If
            Else
                ' The stored flag "Y" plays the role of the control's "Yes". Only then are the
                ' stored KRA status and date required, and a blank in either fails.
                If moaddressconDataTable.Rows(0).Item("CKAFFLAG").ToString.Trim = "Y" Then
                    If moaddressconDataTable.Rows(0).Item("CSTOCKKRASTATUS").ToString.Trim = "" Or moaddressconDataTable.Rows(0).Item("CSTOCKKRADATE").ToString.Trim = "" Then
                        XtraMessageBox.Show("Please Enter KRA status amd Kra Date in Client Details", "Segment Validation")
                        If (XtraMessageBox.Show("Do you want to change Client Details ", "ZENSATRO - Validation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                            chkClientDetails.Enabled = True
                            chkClientDetails.Checked = True
                            Return False
                        Else
                            Return False
                        End If
                    End If
                End If
            End If
        End If

        ' The authorization type follows the same pattern: check the live lousrOtherDetails
        ' control when chkauthorequest is checked, otherwise the stored CAUTHORIZATIONTYPE in
        ' moOtherdetailsdatatable.
        If chkauthorequest.Checked = True Then
            If lousrOtherDetails.leldauthotype.EditValue = "" Then
                XtraMessageBox.Show("Please Enter Authorization Type in Autho Details", "Segment Validation")
                If (XtraMessageBox.Show("Do you want to change Autho Details ", "ZENSATRO - Validation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    chkauthorequest.Enabled = True
                    chkauthorequest.Checked = True
                End If
                ' Validation fails whatever the user answers; the prompt only decides whether the
                ' authorization controls are opened for editing.
                Return False
            End If
        Else

            If moOtherdetailsdatatable.Rows(0).Item("CAUTHORIZATIONTYPE").ToString.Trim = "" Then
                XtraMessageBox.Show("Please Enter Authorization Type in Autho Details", "Segment Validation")
                If (XtraMessageBox.Show("Do you want to change Autho Details ", "ZENSATRO - Validation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    chkauthorequest.Enabled = True
                    chkauthorequest.Checked = True
                End If
                Return False
            End If
        End If
        ' The diet check applies only when lcodindietflag is "Y". With chkOnlineDiet checked, only
        ' an Unchecked chkExeBased fails, so an indeterminate state passes. Otherwise the stored
        ' NIBTDIET fails only when it is exactly "0"; a NULL, which becomes "", passes.
        If lcodindietflag = "Y" Then
            If chkOnlineDiet.Checked = True Then
                If lousrOtherDetails.chkExeBased.CheckState = CheckState.Unchecked Then
                    XtraMessageBox.Show("Please Select  IBT Diet Client In ODIN Diet request ", "Segment Validation")
                    Return False
                End If
            Else
                If moOtherdetailsdatatable.Rows(0).Item("NIBTDIET").ToString = "0" Then
                    XtraMessageBox.Show("Please Select  IBT Diet Client In ODIN Diet request ", "Segment Validation")
                    Return False
                End If
            End If
        End If

        ' Reached only when every applicable check above has passed without an early return.
        Return True

    End Function

    'show the values in user defined fields depending upon login type
    Private Sub showUserDefinedDetails()
        ' The SQL text and the error text passed to LD_DataTable are local. The loaded table is
        ' kept in mouserdefinedDataTable for later calls.
        Dim mcSQL As String = ""
        Dim mcError As String = ""

        'make label identifier visible/invisible
        ShowLabelidentifier(CurrentFirmNumber)

        Try
            ' The Branch/"I" case reads master user-defined values by client number and firm.
            ' Every other case reads the pending values tied to CurrentTransNumber. Both queries
            ' select the same thirty CXUSERDEFINED columns, so one fill block below serves both.
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then
                mcSQL = ""
                mcSQL = mcSQL & " Select TBLLDCLUSERDEFIND.CXUSERDEFINED1, TBLLDCLUSERDEFIND.CXUSERDEFINED2, "
                mcSQL = mcSQL & " TBLLDCLUSERDEFIND.CXUSERDEFINED3,TBLLDCLUSERDEFIND.CXUSERDEFINED4,TBLLDCLUSERDEFIND.CXUSERDEFINED5,TBLLDCLUSERDEFIND.CXUSERDEFINED6, "
                mcSQL = mcSQL & " TBLLDCLUSERDEFIND.CXUSERDEFINED7,TBLLDCLUSERDEFIND.CXUSERDEFINED8,TBLLDCLUSERDEFIND.CXUSERDEFINED9,TBLLDCLUSERDEFIND.CXUSERDEFINED10, "
                mcSQL = mcSQL & " TBLLDCLUSERDEFIND.CXUSERDEFINED11,TBLLDCLUSERDEFIND.CXUSERDEFINED12,TBLLDCLUSERDEFIND.CXUSERDEFINED13,TBLLDCLUSERDEFIND.CXUSERDEFINED14,TBLLDCLUSERDEFIND.CXUSERDEFINED15, "
                mcSQL = mcSQL & " TBLLDCLUSERDEFIND.CXUSERDEFINED16,TBLLDCLUSERDEFIND.CXUSERDEFINED17,TBLLDCLUSERDEFIND.CXUSERDEFINED18,TBLLDCLUSERDEFIND.CXUSERDEFINED19,TBLLDCLUSERDEFIND.CXUSERDEFINED20, "
                mcSQL = mcSQL & " TBLLDCLUSERDEFIND.CXUSERDEFINED21,TBLLDCLUSERDEFIND.CXUSERDEFINED22,TBLLDCLUSERDEFIND.CXUSERDEFINED23,TBLLDCLUSERDEFIND.CXUSERDEFINED24,TBLLDCLUSERDEFIND.CXUSERDEFINED25, "
                mcSQL = mcSQL & " TBLLDCLUSERDEFIND.CXUSERDEFINED26,TBLLDCLUSERDEFIND.CXUSERDEFINED27,TBLLDCLUSERDEFIND.CXUSERDEFINED28,TBLLDCLUSERDEFIND.CXUSERDEFINED29,TBLLDCLUSERDEFIND.CXUSERDEFINED30 "
                mcSQL = mcSQL & " FROM TBLLDCLUSERDEFIND "
                mcSQL = mcSQL & " where TBLLDCLUSERDEFIND.ncommonclientnumber =  " & CurrentCommonClientNumber
                ' Apostrophes in the firm number are doubled before being placed in the literal,
                ' so O'X becomes 'O''X'. The coalesce lets a row whose cfirmnumber is NULL match
                ' any firm.
                mcSQL = mcSQL & " and  coalesce(TBLLDCLUSERDEFIND.cfirmnumber,  '" & Replace(CurrentFirmNumber, "'", "''") & "') =   '" & Replace(CurrentFirmNumber, "'", "''") & "'"
                ' The query runs only while the cache is Nothing. A later call reuses the first
                ' result unless something else sets mouserdefinedDataTable back to Nothing.
                If mouserdefinedDataTable Is Nothing Then
                    mouserdefinedDataTable = LD_DataTable(mcSQL, gcUserId, gcUserPass, gcDataString(0), mcError)
                End If
            Else
                mcSQL = ""
                mcSQL = mcSQL & " Select tblcluserdefinedupdated.CXUSERDEFINED1, tblcluserdefinedupdated.CXUSERDEFINED2, "
                mcSQL = mcSQL & " tblcluserdefinedupdated.CXUSERDEFINED3,tblcluserdefinedupdated.CXUSERDEFINED4,tblcluserdefinedupdated.CXUSERDEFINED5,tblcluserdefinedupdated.CXUSERDEFINED6, "
                mcSQL = mcSQL & " tblcluserdefinedupdated.CXUSERDEFINED7,tblcluserdefinedupdated.CXUSERDEFINED8,tblcluserdefinedupdated.CXUSERDEFINED9,tblcluserdefinedupdated.CXUSERDEFINED10, "
                mcSQL = mcSQL & " tblcluserdefinedupdated.CXUSERDEFINED11,tblcluserdefinedupdated.CXUSERDEFINED12,tblcluserdefinedupdated.CXUSERDEFINED13,tblcluserdefinedupdated.CXUSERDEFINED14,tblcluserdefinedupdated.CXUSERDEFINED15, "
                mcSQL = mcSQL & " tblcluserdefinedupdated.CXUSERDEFINED16,tblcluserdefinedupdated.CXUSERDEFINED17,tblcluserdefinedupdated.CXUSERDEFINED18,tblcluserdefinedupdated.CXUSERDEFINED19,tblcluserdefinedupdated.CXUSERDEFINED20, "
                mcSQL = mcSQL & " tblcluserdefinedupdated.CXUSERDEFINED21,tblcluserdefinedupdated.CXUSERDEFINED22,tblcluserdefinedupdated.CXUSERDEFINED23,tblcluserdefinedupdated.CXUSERDEFINED24,tblcluserdefinedupdated.CXUSERDEFINED25, "
                mcSQL = mcSQL & " tblcluserdefinedupdated.CXUSERDEFINED26,tblcluserdefinedupdated.CXUSERDEFINED27,tblcluserdefinedupdated.CXUSERDEFINED28,tblcluserdefinedupdated.CXUSERDEFINED29,tblcluserdefinedupdated.CXUSERDEFINED30 "
                mcSQL = mcSQL & " FROM tblclupdate , tblcluserdefinedupdated "
                ' The (+) marks an Oracle outer join on client and transaction number. The
                ' equality filters on tblcluserdefinedupdated columns below keep only rows where a
                ' matching updated row exists.
                mcSQL = mcSQL & " where tblclupdate.ncommonclientnumber = tblcluserdefinedupdated.ncommonclientnumber(+) "
                mcSQL = mcSQL & " and tblclupdate.ntrannumber = tblcluserdefinedupdated.ntrannumber(+) "
                mcSQL = mcSQL & " and tblcluserdefinedupdated.ntrannumber = " & CurrentTransNumber
                mcSQL = mcSQL & " and tblcluserdefinedupdated.ncommonclientnumber =  " & CurrentCommonClientNumber
                mcSQL = mcSQL & " and  coalesce(tblcluserdefinedupdated.cfirmnumber,  '" & Replace(CurrentFirmNumber, "'", "''") & "') =   '" & Replace(CurrentFirmNumber, "'", "''") & "'"

                If mouserdefinedDataTable Is Nothing Then
                    mouserdefinedDataTable = LD_DataTable(mcSQL, gcUserId, gcUserPass, gcDataString(0), mcError)
                End If
            End If

            ' Only the first row is shown. Column CXUSERDEFINEDn goes to text box
            ' ctxtldlabelidentifiern for n = 1 to 30, and an empty result leaves the boxes
            ' unchanged.
            With mouserdefinedDataTable
                If .Rows.Count > 0 Then
                    lousruserdefined.ctxtldlabelidentifier1.Text = .Rows(0).Item("CXUSERDEFINED1").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier2.Text = .Rows(0).Item("CXUSERDEFINED2").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier3.Text = .Rows(0).Item("CXUSERDEFINED3").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier4.Text = .Rows(0).Item("CXUSERDEFINED4").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier5.Text = .Rows(0).Item("CXUSERDEFINED5").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier6.Text = .Rows(0).Item("CXUSERDEFINED6").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier7.Text = .Rows(0).Item("CXUSERDEFINED7").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier8.Text = .Rows(0).Item("CXUSERDEFINED8").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier9.Text = .Rows(0).Item("CXUSERDEFINED9").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier10.Text = .Rows(0).Item("CXUSERDEFINED10").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier11.Text = .Rows(0).Item("CXUSERDEFINED11").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier12.Text = .Rows(0).Item("CXUSERDEFINED12").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier13.Text = .Rows(0).Item("CXUSERDEFINED13").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier14.Text = .Rows(0).Item("CXUSERDEFINED14").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier15.Text = .Rows(0).Item("CXUSERDEFINED15").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier16.Text = .Rows(0).Item("CXUSERDEFINED16").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier17.Text = .Rows(0).Item("CXUSERDEFINED17").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier18.Text = .Rows(0).Item("CXUSERDEFINED18").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier19.Text = .Rows(0).Item("CXUSERDEFINED19").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier20.Text = .Rows(0).Item("CXUSERDEFINED20").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier21.Text = .Rows(0).Item("CXUSERDEFINED21").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier22.Text = .Rows(0).Item("CXUSERDEFINED22").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier23.Text = .Rows(0).Item("CXUSERDEFINED23").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier24.Text = .Rows(0).Item("CXUSERDEFINED24").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier25.Text = .Rows(0).Item("CXUSERDEFINED25").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier26.Text = .Rows(0).Item("CXUSERDEFINED26").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier27.Text = .Rows(0).Item("CXUSERDEFINED27").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier28.Text = .Rows(0).Item("CXUSERDEFINED28").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier29.Text = .Rows(0).Item("CXUSERDEFINED29").ToString.Trim
                    lousruserdefined.ctxtldlabelidentifier30.Text = .Rows(0).Item("CXUSERDEFINED30").ToString.Trim
                    ' Identifier 28 is filled like the others but then disabled, so it is visible
                    ' but not editable.
                    lousruserdefined.ctxtldlabelidentifier28.Enabled = False
                End If
            End With
        Catch ex As Exception
            ' Any exception from the query or the control updates is passed to CatchOperations
            ' along with this form.
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub showsegmentdetails()
        ' Two separate queries are built. mcSQL fills the segment grid, and mconlySQL fills the
        ' holding type plus the second and third names and PANs. Each has its own error string.
        Dim mcSQL As String = ""
        Dim mconlySQL As String = ""
        Dim mcError As String = ""
        Dim mconlyError As String = ""
        Try
            ' The Branch/"I" case joins tblldclsegment to the exchange table over the cmldlink
            ' database link, matching on exchange code and firm number. It reads holding data from
            ' TBLSTOCKSPECIFIC by client number only, with no firm filter.
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then
                mcSQL = ""
                mconlySQL = ""
                mcSQL = mcSQL & " select  cflag , cexchange , csegmentactivated , CODINDIETFLAG ,  exchange.OPERATION "
                mcSQL = mcSQL & " from tblldclsegment ,exchange@cmldlink "
                mcSQL = mcSQL & " where ncommonclientnumber = " & CurrentCommonClientNumber
                mcSQL = mcSQL & " and  coalesce(tblldclsegment.cfirmnumber,  '" & Replace(CurrentFirmNumber, "'", "''") & "') =   '" & Replace(CurrentFirmNumber, "'", "''") & "'"
                mcSQL = mcSQL & " and tblLDClSegment.Cexchange=exchange.code "
                mcSQL = mcSQL & " and tblLDClSegment.cfirmnumber=exchange.firmnumber "

                mconlySQL = mconlySQL & " select TBLSTOCKSPECIFIC.CHOLDINGTYPE, TBLSTOCKSPECIFIC.CMFCLIENTNAME2, TBLSTOCKSPECIFIC.CMFCLIENTNAME3,"
                mconlySQL = mconlySQL & " TBLSTOCKSPECIFIC.CMFCLIENTPAN2, TBLSTOCKSPECIFIC.CMFCLIENTPAN3  from TBLSTOCKSPECIFIC "
                mconlySQL = mconlySQL & " where ncommonclientnumber = " & CurrentCommonClientNumber
                ' Each table is loaded independently and only while its cache is Nothing, so one
                ' may come from an earlier call while the other is freshly queried.
                If moSegmentdetailsdatatable Is Nothing Then
                    moSegmentdetailsdatatable = LD_DataTable(mcSQL, gcUserId, gcUserPass, gcDataString(0), mcError)
                End If

                If momfSegmentdetailsdatatable Is Nothing Then
                    momfSegmentdetailsdatatable = LD_DataTable(mconlySQL, gcUserId, gcUserPass, gcDataString(0), mconlyError)
                End If
            Else
                mcSQL = ""
                mconlySQL = ""
                ' The transaction case reads the same five segment columns from
                ' tblclsegmentupdated, filtered by client and transaction number.
                mcSQL = mcSQL & " select cflag , cexchange , csegmentactivated , CODINDIETFLAG , OPERATION from tblclsegmentupdated "
                mcSQL = mcSQL & " where ncommonclientnumber = " & CurrentCommonClientNumber
                mcSQL = mcSQL & " and NTRANNUMBER = " & CurrentTransNumber


                ' CSTOCKHOLDINGTYPE is aliased to CHOLDINGTYPE so that the shared fill code below
                ' can read the same column name in both cases.
                mconlySQL = mconlySQL & " select CSTOCKHOLDINGTYPE AS CHOLDINGTYPE ,CMFCLIENTNAME2 , CMFCLIENTNAME3 , CMFCLIENTPAN2 , CMFCLIENTPAN3 from tblcldetailsupdated "
                mconlySQL = mconlySQL & " where ncommonclientnumber = " & CurrentCommonClientNumber
                mconlySQL = mconlySQL & " and NTRANNUMBER = " & CurrentTransNumber

                If moSegmentdetailsdatatable Is Nothing Then
                    moSegmentdetailsdatatable = LD_DataTable(mcSQL, gcUserId, gcUserPass, gcDataString(0), mcError)
                End If

                If momfSegmentdetailsdatatable Is Nothing Then
                    momfSegmentdetailsdatatable = LD_DataTable(mconlySQL, gcUserId, gcUserPass, gcDataString(0), mconlyError)
                End If
            End If

            With moSegmentdetailsdatatable
                ' The grid is bound only when segments exist. An empty result leaves the grid's
                ' existing DataSource in place.
                If .Rows.Count > 0 Then
                    lousrsegmentdetails.grconSegment.DataSource = moSegmentdetailsdatatable
                End If
            End With


            With momfSegmentdetailsdatatable
                ' Only the first row fills the holding type lookup and the name and PAN boxes,
                ' with each value trimmed. NULLs appear as empty text.
                If .Rows.Count > 0 Then
                    lousrsegmentdetails.lestockholdingtype.EditValue = .Rows(0).Item("CHOLDINGTYPE").ToString.Trim
                    lousrsegmentdetails.ctxtclientname2.Text = .Rows(0).Item("CMFCLIENTNAME2").ToString.Trim
                    lousrsegmentdetails.ctxtclientname3.Text = .Rows(0).Item("CMFCLIENTNAME3").ToString.Trim
                    lousrsegmentdetails.ctxtclientpan2.Text = .Rows(0).Item("CMFCLIENTPAN2").ToString.Trim
                    lousrsegmentdetails.ctxtclientpan3.Text = .Rows(0).Item("CMFCLIENTPAN3").ToString.Trim
                End If
            End With

        Catch ex As Exception
            ' Exceptions from either query or from binding are passed to CatchOperations with this
            ' form. The method itself does not rethrow.
            CatchOperations(ex, Me)
        End Try
    End Sub


End Class
