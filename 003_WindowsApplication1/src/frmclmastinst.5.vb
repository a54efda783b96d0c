' Loads an institutional client's saved data from the database into this form's editors and grids.
' Each step builds a query string through retFun, runs it with filldata against the first
' configured section, and copies either the first row or the whole result view into controls.
' ShowGeneralinfo fills the general and address fields from a client number; in pin-based SQL mode
' it extends the query and may encrypt it before running it. filllcode acts only while mstr equals
' kStrNew. It binds the exchange, segment and product grids for a code, then looks up a firm
' number and uses it for three brokerage grids. With Option Compare Text in force, string
' comparisons such as mstr = kStrNew ignore case.
Option Compare Text

Imports TORVEDOR.clsMasterother
Imports CCMService
Imports CCMService.Common


Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form mode; filllcode does its work only when this matches kStrNew, compared without regard
    ''' to case.
    ''' </summary>
    Private mstr As String
    ''' <summary>
    ''' When True, ShowGeneralinfo leaves the name, phone, PAN, GST and e-mail fields untouched and
    ''' refreshes only the addresses and states.
    ''' </summary>
    Private mblnEditstatus As Boolean
    ''' <summary>
    ''' Builds every query string used in this file; filldata runs them.
    ''' </summary>
    Private retFun As TORVEDOR.clsMasterother

#Region "Show General info in General .."

    ''' <summary>
    ''' Only row 0 of the result is read, and an empty result leaves all controls as they were. Any
    ''' exception, from building the query to setting a control, goes to ReportError and ends the
    ''' fill partway, so fields set before the failure keep their new values.
    ''' </summary>
    Public Sub ShowGeneralinfo(ByVal mncomclnumber As Integer)
        Dim strqryinternalclient As String = ""
        Dim sqlerrtxt As String = ""

        Dim ds As New DataTable
        Try

            ' Mode 3 selects by client number; this query is used as is unless pin-based mode
            ' rebuilds it below.
            strqryinternalclient = retFun.getInstitutionalClientMast(gstrDBConnectionString, 3, "", mncomclnumber, "", "", "", "", "", "", "", "", "", gblnEncsqlwthpin)
            If gblSqlEncMode = enmSqlEncMode.PinBased Then

                strqryinternalclient = ""
                ' In pin-based mode the query is rebuilt with Nothing as the last argument, and
                ' the result of DecryptData is appended to its end.
                strqryinternalclient = retFun.getInstitutionalClientMast(gstrDBConnectionString, 3, "", mncomclnumber, "", "", "", "", "", "", "", "", "", Nothing)
                strqryinternalclient = strqryinternalclient & DecryptData("YOUR_PIN", "YOUR_SALT")

                ' Encryption happens only when the pin flag equals kStrEncsqlwthpinOn; otherwise
                ' the extended query is sent unencrypted.
                If gblnEncsqlwthpin = kStrEncsqlwthpinOn Then
                    Dim nonceBytes(3) As Byte
                    Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                        rng.GetBytes(nonceBytes)
                    End Using
                    ' The four random bytes are read as a UInt32, and the right shift by 8 keeps
                    ' 24 bits, 0 to 16777215. Dividing by 16777216 gives a fraction in [0, 1); for
                    ' example 2147483648 shifts to 8388608 and becomes "0.5". The value is kept in
                    ' gstrSqlNonce as well as appended.
                    gstrSqlNonce = CStr(CSng((BitConverter.ToUInt32(nonceBytes, 0) >> 8) / 16777216.0))
                    strqryinternalclient = strqryinternalclient & kStrNonceSeparator & gstrSqlNonce
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "pin based string1")
                    ' The query, the appended DecryptData text and the nonce are encrypted
                    ' together as one string.
                    strqryinternalclient = CCMService.Common.CommonCryptoEngine.EncryptSql(strqryinternalclient, "YOUR_SQL_ENCRYPTION_KEY")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "pin based string2")
                End If

            End If

            ' The returned table replaces the empty one created at the start of the method.
            ds = filldata(strqryinternalclient, gblconfigfilpath, gblEncKeyPath, gblConfigSections(0), sqlerrtxt, gblnEncsqlwthpin)

            With ds

                If .Rows.Count > 0 Then

                    If mblnEditstatus = False Then


                        ' Lookup editors receive the same trimmed string as both EditValue and
                        ' Text.
                        leGenprefix.EditValue = .Rows(0)(kStrPrefix).ToString.Trim
                        leGenprefix.Text = .Rows(0)(kStrPrefix).ToString.Trim
                        ctxtGenfirstname.Text = .Rows(0)(kStrFirstname).ToString.Trim
                        ctxtGenmiddlename.Text = .Rows(0)(kStrMiddlename).ToString.Trim
                        ctxtGenlastname.Text = .Rows(0)(kStrLastname).ToString.Trim
                        ctxtgenmobileno.Text = .Rows(0)(kStrMobileno).ToString.Trim

                        ctxtpager.Text = .Rows(0)(kStrecode).ToString.Trim
                        ctxtisdstdcode.Text = .Rows(0)(ksstrpager).ToString.Trim
                        ctxtGenpan.Text = .Rows(0)(kStrpan).ToString.Trim
                        ctxttelephone1.Text = .Rows(0)(kStrtelephone1).ToString.Trim
                        ctxttelephone2.Text = .Rows(0)(kStrtelephone2).ToString.Trim
                        ctxttelephone3.Text = .Rows(0)(kStrtelephone3).ToString.Trim
                        ctxtfaxnumber.Text = .Rows(0)(kStrfaxnumber).ToString.Trim
                        ctxtpager.Text = .Rows(0)(kStrecode).ToString.Trim


                        ctxtcorrisdno.Text = .Rows(0)(kStrcorrisdno).ToString.Trim
                        ctxtcorrSTDno.Text = .Rows(0)(kStrcorrstdno).ToString.Trim
                        ctxtcorrTelephone1.Text = .Rows(0)(kStrcorrtelephone1).ToString.Trim


                        ctxtgstno.Text = .Rows(0)(kStrgst).ToString.Trim
                        ctxtGencorreemail.Text = .Rows(0)(kStrCorreemail).ToString.Trim


                    End If
                    ' The address and state fields below are filled whatever the edit state.
                    ctxtGencorreline1.Text = .Rows(0)(kStrCorreline1).ToString.Trim
                    ctxtGencorreline2.Text = .Rows(0)(kStrCorreline2).ToString.Trim
                    ctxtGencorreline3.Text = .Rows(0)(kStrCorreline3).ToString.Trim
                    ctxtGencorrecity.Text = .Rows(0)(kStrCorrecity).ToString.Trim
                    ctxtGencorrepin.Text = .Rows(0)(kStrCorrepin).ToString.Trim

                    leGencorrecountry.EditValue = .Rows(0)(kStrCorrecountry).ToString.Trim
                    leGencorrecountry.Text = .Rows(0)(kStrCorrecountry).ToString.Trim

                    ctxtGenpermline1.Text = .Rows(0)(kStrPermline1).ToString.Trim
                    ctxtGenpermline2.Text = .Rows(0)(kStrPermline2).ToString.Trim
                    ctxtGenpermline3.Text = .Rows(0)(kStrPermline3).ToString.Trim
                    ctxtGenpermcity.Text = .Rows(0)(kStrPermcity).ToString.Trim
                    ctxtGenpermpin.Text = .Rows(0)(kStrPermpin).ToString.Trim

                    leGenpermcountry.EditValue = .Rows(0)(kStrPermcount).ToString.Trim
                    leGenpermcountry.Text = .Rows(0)(kStrPermcount).ToString.Trim

                    leGencorrestate.EditValue = .Rows(0)(kStrCorrestate).ToString.Trim
                    leGencorrestate.Text = .Rows(0)(kStrCorrestate).ToString.Trim

                    leGenpermstate.EditValue = .Rows(0)(kStrPermstate).ToString.Trim
                    leGenpermstate.Text = .Rows(0)(kStrPermstate).ToString.Trim

                    leservicestate.EditValue = .Rows(0)(kStrservicestate).ToString.Trim
                    leservicestate.Text = .Rows(0)(kStrservicestate).ToString.Trim


                End If

            End With

        Catch ex As Exception
            ReportError(ex, Nothing)
        End Try

    End Sub

#End Region

#Region "Fill Grid .."
    ''' <summary>
    ''' Does nothing unless mstr equals kStrNew. Each grid is rebound only when its query returns
    ''' rows, so an empty result leaves that grid's earlier data source in place. An exception stops
    ''' all later steps and goes to ReportError.
    ''' </summary>
    Private Sub filllcode(ByVal mcode As String)
        Dim strqrylcode As String = ""
        Dim sqlerrtxt As String = ""

        Try

            If mstr = kStrNew Then

                ' All six grid views are made editable before any data loads, even if every query
                ' later returns nothing.
                grvwldjobbingbrokerage.OptionsBehavior.Editable = True
                grvwextrabrokerage.OptionsBehavior.Editable = True
                grvwldturnoverbrokerage.OptionsBehavior.Editable = True
                Grvwldexchsettings.OptionsBehavior.Editable = True
                grvwldproductinformation.OptionsBehavior.Editable = True
                grvwldsegmentinformation.OptionsBehavior.Editable = True


                ''retagetting institutional client details based on commercial client
                Dim ds As DataTable

                ' Modes 4, 5 and 6 take the code as the fifth argument and feed the exchange
                ' settings, segment and product grids in turn.
                strqrylcode = retFun.getInstitutionalClientMast(gstrDBConnectionString, 4, "", "", mcode, "", "", "", "", "", "", "", "", gblnEncsqlwthpin)
                ds = filldata(strqrylcode, gblconfigfilpath, gblEncKeyPath, gblConfigSections(0), sqlerrtxt, gblnEncsqlwthpin)

                With ds
                    If .Rows.Count > 0 Then
                        GrConldexchsettings.DataSource = .DefaultView

                        replacenul(kStrgrexchsettings)
                    End If
                End With
                ds = Nothing

                strqrylcode = retFun.getInstitutionalClientMast(gstrDBConnectionString, 5, "", "", mcode, "", "", "", "", "", "", "", "", gblnEncsqlwthpin)

                ds = filldata(strqrylcode, gblconfigfilpath, gblEncKeyPath, gblConfigSections(0), sqlerrtxt, gblnEncsqlwthpin)
                With ds
                    If .Rows.Count > 0 Then
                        grconldsegmentinformation.DataSource = .DefaultView
                        replacenul(kStrgrsegmentinformation)
                    End If
                End With
                ds = Nothing

                strqrylcode = retFun.getInstitutionalClientMast(gstrDBConnectionString, 6, "", "", mcode, "", "", "", "", "", "", "", "", gblnEncsqlwthpin)
                ds = filldata(strqrylcode, gblconfigfilpath, gblEncKeyPath, gblConfigSections(0), sqlerrtxt, gblnEncsqlwthpin)
                If ds.Rows.Count > 0 Then
                    grconldproductinformation.DataSource = ds.DefaultView
                    replacenul(kStrgrproductinformation)
                    ' After binding, the exchange lookup is set up and row 0's segment cell is
                    ' preset to kstrnse; row 0 exists because rows were returned.
                    SetRepoGridLookupEdit(kStrexchangemaster, kStrexchangename, kStrexchangecode)
                    grvwldproductinformation.SetRowCellValue(0, kStrsegment, kstrnse)

                End If
                ds = Nothing

                ' Mode 7 finds the firm from the selected firm name, and only row 0's firm number
                ' is kept. When nothing matches, mstrfirmnum stays empty and the brokerage queries
                ' below run with an empty firm number.
                strqrylcode = retFun.getBrokerageschemeMaster(gstrDBConnectionString, 7, "", "", leldfirmname.EditValue, "", gblnEncsqlwthpin)

                Dim mstrfirmnum As String = ""
                ds = filldata(strqrylcode, gblconfigfilpath, gblEncKeyPath, gblConfigSections(0), sqlerrtxt, gblnEncsqlwthpin)
                If ds.Rows.Count > 0 Then


                    mstrfirmnum = ds.Rows(0)(kStrFirmnumber).ToString.Trim
                End If
                ds = Nothing


                ''Assign Jobbing Brokerage
                strqrylcode = retFun.getBrokerageschemeMaster(gstrDBConnectionString, 2, "", mstrfirmnum, mcode, kcustomclientcode, gblnEncsqlwthpin)
                ' The jobbing, extra and turnover grids all use mode 2 with the same firm number
                ' and code and differ only in the scheme constant, so all three need mstrfirmnum
                ' resolved first.
                ds = filldata(strqrylcode, gblconfigfilpath, gblEncKeyPath, gblConfigSections(0), sqlerrtxt, gblnEncsqlwthpin)

                If ds.Rows.Count > 0 Then
                    grconldjobbingbrokerage.DataSource = ds.DefaultView
                    replacenul(kStrgrjobbingbrokerage)
                    ' Only the jobbing grid sets up a brokerage lookup, keyed by the firm name's
                    ' text.
                    SetRepoGridLookupEdit(kStrbrokeragemaster, leldfirmname.EditValue.ToString, kStrexchangecode)

                End If
                ds = Nothing

                ''Assign Extra Brokerage
                strqrylcode = retFun.getBrokerageschemeMaster(gstrDBConnectionString, 2, "", mstrfirmnum, mcode, kStrextrabrokeragescheme, gblnEncsqlwthpin)
                ds = filldata(strqrylcode, gblconfigfilpath, gblEncKeyPath, gblConfigSections(0), sqlerrtxt, gblnEncsqlwthpin)

                If ds.Rows.Count > 0 Then
                    grconldextrabrokerage.DataSource = ds.DefaultView
                    replacenul(kStrgrextrabrokerage)

                End If
                ds = Nothing

                ''Assign Turnover Brokerage
                strqrylcode = retFun.getBrokerageschemeMaster(gstrDBConnectionString, 2, "", mstrfirmnum, mcode, kStrturnoverbrokerage, gblnEncsqlwthpin)
                ds = filldata(strqrylcode, gblconfigfilpath, gblEncKeyPath, gblConfigSections(0), sqlerrtxt, gblnEncsqlwthpin)

                If ds.Rows.Count > 0 Then
                    grconldturnoverbrokerage.DataSource = ds.DefaultView
                    replacenul(kStrgrturnoverbrokerage)

                End If
                ds = Nothing

            End If
        Catch ex As Exception
            ReportError(ex, Nothing)

        End Try

    End Sub

#End Region

End Class
