' Configures and fills one named grid view on the lousrOtherDetails2 control: the caller passes a
' view name, and for the single recognised name the method sets each column's caption, width,
' bound field and editor. When that view has no rows, it queries the director records, optionally
' encrypts the SQL, and binds the result. Lookup editors and a read-only PAN column are then
' applied whatever name was passed. Option Compare Text makes the Select Case match and the
' gstrMySql test case-insensitive, so "VWTABTXTPGDIRECTOR" or "true" behave like the exact
' spellings.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any name other than the one handled case falls past the Select Case and still runs the
    ''' lookup setup and the PAN lock below. The ByRef argument is never reassigned here, so callers
    ''' see no change to it.
    ''' </summary>
    Public Sub setkragrid(ByRef lcgrvwname As String)
        Dim dtejb As DataTable
        Dim strSQL As String = ""
        Dim strdpid As String = ""
        Try
            Dim lcgrvw As DevExpress.XtraGrid.Views.Grid.GridView
            Select Case lcgrvwname
                ' Each column is found by the name held in its gc/cxbt/cr variable, so a variable
                ' whose name matches no column in the view raises an exception. That exception is
                ' caught below and stops the rest of the setup.
                Case "vwTabtxtpgdirector"
                    lcgrvw = lousrOtherDetails2.grvwkradirector
                    With lcgrvw
                        .Columns(gcdirectorname).Caption = Kradirectorname
                        .Columns(gcdirectorname).Width = 50
                        .Columns(gcdirectorname).ColumnEdit = rdotxtdirectorname
                        .Columns(gcdirectorname).FieldName = gcdirectorname
                        .Columns(gcdirectorpan).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(gcdirectorpan).Caption = Kradirectorpan
                        .Columns(gcdirectorpan).Width = 50
                        .Columns(gcdirectorpan).FieldName = gcdirectorpan
                        .Columns(gcdirectorpan).ColumnEdit = rdotxtlodirectorpan
                        .Columns(gcdirectoruid).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(gcdirectoruid).Caption = Kradirectoruid
                        .Columns(gcdirectoruid).Width = 75
                        .Columns(gcdirectoruid).FieldName = gcdirectoruid
                        .Columns(gcdirectoruid).ColumnEdit = rdotxtlodirectoruid
                        .Columns(gcdirectoruid).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(gcdirectoraddress1).Caption = Kradirectoraddress1
                        .Columns(gcdirectoraddress1).Width = 100
                        .Columns(gcdirectoraddress1).FieldName = gcdirectoraddress1
                        .Columns(gcdirectoraddress1).ColumnEdit = repotxtkrauid
                        .Columns(gcdirectoraddress1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(gcdirectoraddress2).Caption = Kradirectoraddress2
                        .Columns(gcdirectoraddress2).Width = 100
                        .Columns(gcdirectoraddress2).FieldName = gcdirectoraddress2
                        .Columns(gcdirectoraddress2).ColumnEdit = repotxtkraeid
                        .Columns(gcdirectoraddress2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(gcdirectorcity).Caption = Kradirectorcity
                        .Columns(gcdirectorcity).Width = 100
                        .Columns(gcdirectorcity).ColumnEdit = repotxtkrapan
                        .Columns(gcdirectorcity).FieldName = gcdirectorcity
                        .Columns(gcdirectorcity).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(gcdirectorpin).Caption = Kradirectorpin
                        .Columns(gcdirectorpin).Width = 100
                        .Columns(gcdirectorpin).FieldName = gcdirectorpin
                        .Columns(gcdirectorpin).ColumnEdit = repotxtkraname
                        .Columns(gcdirectorpin).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(gcdirectorstate1).Caption = Kradirectorstate1
                        .Columns(gcdirectorstate1).Width = 75
                        .Columns(gcdirectorstate1).FieldName = gcdirectorstate1
                        .Columns(gcdirectorstate1).ColumnEdit = rdotxtkradirectorstate1
                        .Columns(gcdirectorstate1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(gcdirectornationality).Caption = Kradirectornationality
                        .Columns(gcdirectornationality).Width = 75
                        .Columns(gcdirectornationality).FieldName = gcdirectornationality
                        .Columns(gcdirectornationality).ColumnEdit = rdotxtkradirectornationality
                        .Columns(gcdirectornationality).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        ' The hint and aadhar columns get only a bound field name, so they keep
                        ' their default caption, width and editor.
                        .Columns(gcdirectorhint).FieldName = gcdirectorhint
                        .Columns(gcdirectoraadhar).FieldName = gcdirectoraadhar
                        .Columns(gcdirectoriorsdate).Caption = Kradirectoriorsdate
                        .Columns(gcdirectoriorsdate).Width = 75
                        .Columns(gcdirectoriorsdate).FieldName = gcdirectoriorsdate
                        .Columns(gcdirectoriorsdate).ColumnEdit = rdotxtlodirectoriorsdate

                        .Columns(gckraadd1).Caption = Kraadd1
                        .Columns(gckraadd1).Width = 75
                        .Columns(gckraadd1).FieldName = gckraadd1
                        .Columns(gckraadd1).ColumnEdit = repotxtkraadd1

                        .Columns(gckraadd2).Caption = Kraadd2
                        .Columns(gckraadd2).Width = 75
                        .Columns(gckraadd2).FieldName = gckraadd2
                        .Columns(gckraadd2).ColumnEdit = repotxtkraadd2

                        .Columns(gckraadd3).Caption = Kraadd3
                        .Columns(gckraadd3).Width = 75
                        .Columns(gckraadd3).FieldName = gckraadd3
                        .Columns(gckraadd3).ColumnEdit = repotxtkraadd3

                        .Columns(gckracity).Caption = Kracity
                        .Columns(gckracity).Width = 75
                        .Columns(gckracity).FieldName = gckracity
                        .Columns(gckracity).ColumnEdit = repotxtkracity

                        .Columns(gckrapin).Caption = Krapin
                        .Columns(gckrapin).Width = 75
                        .Columns(gckrapin).FieldName = gckrapin
                        .Columns(gckrapin).ColumnEdit = repotxtkrapin

                        .Columns(gckrastate1).Caption = Krastate1
                        .Columns(gckrastate1).Width = 75
                        .Columns(gckrastate1).FieldName = gckrastate1
                        .Columns(gckrastate1).ColumnEdit = cxbtkrastate1flg

                        .Columns(gckraotherstate).Caption = Kraotherstate
                        .Columns(gckraotherstate).Width = 75
                        .Columns(gckraotherstate).FieldName = gckraotherstate
                        .Columns(gckraotherstate).ColumnEdit = repotxtkraotherstate

                        ' This column is looked up by craddr1flg, a name without the gc prefix,
                        ' and is given the address check editor.
                        .Columns(craddr1flg).Caption = Kraaddress
                        .Columns(craddr1flg).Width = 75
                        .Columns(craddr1flg).FieldName = craddr1flg
                        .Columns(craddr1flg).ColumnEdit = rdocbkraaddresse

                        ' The delete flag is still bound to its field so row data carries it, but
                        ' it is hidden from the user.
                        .Columns(gcdirectordelflg).FieldName = gcdirectordelflg
                        .Columns(gcdirectordelflg).Visible = False

                        ' These four columns get only an editor, so their captions, widths and
                        ' field names stay as they already are.
                        .Columns(cxbtkradesignationflg).ColumnEdit = repotxtkradesignation

                        .Columns(cxbtkraemailidflg).ColumnEdit = repotxtkraemailid

                        .Columns(cxbtkramobilenoflg).ColumnEdit = repotxtkramobileno

                        .Columns(gcdirectornameasperpan).ColumnEdit = repotxtkranameasperpan

                        .Columns(gcdirectoruiddoc).Caption = Kradirectoruiddoc
                        .Columns(gcdirectoruiddoc).Width = 100
                        .Columns(gcdirectoruiddoc).FieldName = gcdirectoruiddoc
                        .Columns(gcdirectoruiddoc).ColumnEdit = rdocbkradirectoruiddoc
                        .Columns(gcdirectoruiddoc).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        ' The UID document column is fully configured first and then hidden, so
                        ' showing it again needs only Visible set back to True.
                        .Columns(gcdirectoruiddoc).Visible = False

                        ' With auto width off, the fixed Width values above are used as given
                        ' instead of being stretched to fill the view, and the grid scrolls
                        ' sideways when the columns are wider than the view.
                        .OptionsView.ColumnAutoWidth = False
                        ' Data is fetched only while the view is empty, so calling this again
                        ' after a load reformats the columns without querying or rebinding.
                        If .RowCount = 0 Then
                            strSQL = ""
                            ' Each fragment is followed by a space and a line break so adjacent
                            ' tokens never run together when the pieces are joined.
                            strSQL += "SELECT MIDDLENAME, FATHERNAME, DIRPAN, DIRUID,"
                            strSQL += " "
                            strSQL += vbCrLf
                            strSQL += "CONTACTADD1, NVL(CONTACTADD2, '')CONTACTADD2, NVL(CONTACTADD3, '')CONTACTADD3,"
                            strSQL += " "
                            strSQL += vbCrLf
                            strSQL += "CONTACTCITY, CONTACTPIN, CONTACTSTATE,"
                            strSQL += " "
                            strSQL += vbCrLf
                            strSQL += "EMAILID, DIRMOBILE,"
                            strSQL += " "
                            strSQL += vbCrLf
                            strSQL += "NATIONALITY,"
                            strSQL += " "
                            strSQL += vbCrLf
                            ' Derived flag: a row whose CONTACTSTATE is '99' gets OUTSIDEINDIAYN =
                            ' 'Y', and any other state code, such as '27', gets 'N'.
                            strSQL += "(CASE WHEN CONTACTSTATE='99' THEN 'Y' ELSE 'N' END) AS OUTSIDEINDIAYN,"
                            strSQL += " "
                            strSQL += vbCrLf
                            strSQL += "MAPINACTIVEDATE,"
                            strSQL += " "
                            strSQL += vbCrLf
                            strSQL += "deluid"
                            strSQL += " "
                            strSQL += vbCrLf
                            strSQL += "FROM ldclientdeluid"
                            strSQL += " "
                            strSQL += vbCrLf
                            ' The filter is a fixed party code, not a value taken from the form.
                            strSQL += "WHERE PARTY_CODE = 'H630'"
                            strSQL += " "
                            strSQL += vbCrLf
                            ' In this mode the SQL gets "~" plus a Rnd() value in [0,1) appended,
                            ' for example "~0.7055475", and is stored in gstrRandomKey before the
                            ' whole string is encrypted. The text handed to the fetch call is then
                            ' the encrypted form rather than plain SQL.
                            If gstrMySql = "True" Then
                                gstrRandomKey = CStr(Rnd())
                                strSQL = strSQL & "~" & gstrRandomKey
                                Logger.WriteLog(LogCategory.Database, "strsql action" & strSQL)
                                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "ENCRYPT_STR")
                                Logger.WriteLog(LogCategory.Database, "strsql action" & strSQL)
                            End If
                            ' The view is made editable before the fetch, so it stays editable
                            ' even when no rows come back.
                            .OptionsBehavior.Editable = True
                            ' The first element of lcstrGlobalKRATokenNo is passed along with the
                            ' KYC database settings and the gstrMySql flag, so the callee can tell
                            ' whether strSQL is encrypted.
                            dtejb = gfn_GET_KYC_DATATABLE(strSQL, gstrKYCDbName, gstrKYCUserName, lcstrGlobalKRATokenNo(0), strdpid, gstrMySql)
                            ' A Nothing result or an empty table leaves the grid's DataSource
                            ' untouched, so the view stays empty.
                            If Not dtejb Is Nothing Then
                                If dtejb.Rows.Count > 0 Then
                                    With lousrOtherDetails2.grConkradirector
                                        ' Binding the DefaultView means the grid shows that view's
                                        ' rows and follows any sort or filter set on it.
                                        .DataSource = dtejb.DefaultView
                                        ' The education lookup setup runs only after rows have
                                        ' actually been bound.
                                        Call SetRepoGridLookupEduQuali2000()
                                    End With
                                End If
                            End If
                        End If
                    End With
                    ' This runs after every pass through this case, whether or not data was loaded
                    ' in this call.
                    gSub_MoveRecords2Grid(lousrOtherDetails2.grvwkradirector)
                    ' Clearing the local variable drops only this reference; the grid view itself
                    ' stays owned by lousrOtherDetails2.
                    lcgrvw = Nothing
            End Select

            ' These lookup editors are set for every call, including unrecognised view names. Each
            ' one uses a different KRADirector key with the same form-grid tag.
            SetRepoGridLookupEdit("KRADirector.CITY", "", "KraKRADirectorMapFrmGrid")
            SetRepoGridLookupEdit("KRADirector.PINCODE", "", "KraKRADirectorMapFrmGrid")
            SetRepoGridLookupEdit("KRADirector.STATE", "", "KraKRADirectorMapFrmGrid")
            SetRepoGridLookupEdit("KRADirector.COUNTRY", "", "KraKRADirectorMapFrmGrid")
            SetRepoGridLookupEdit("KRADirector.NATIONALITY", "", "KraKRADirectorMapFrmGrid")

            ' The PAN column is locked last, so it stays read-only even though the view itself was
            ' made editable above. It is skipped if any earlier step threw.
            lousrOtherDetails2.grvwkradirector.Columns(gcdirectorpan).OptionsColumn.AllowEdit = False

            Exit Sub
        Catch ex As Exception
            Write_Error_Logs(ex, Nothing)
            Exit Sub
        End Try
    End Sub
End Class
