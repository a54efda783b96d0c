' Loads two related record sets for the client master form through
' clsClientMaster.getnomineedetail, turns each XML reply into a table and binds it to a grid on
' loUsrLDDetails. getnomineedetails1 fills grconldnmguardian using request code 19, while
' getnomineedetails fills grconldnominee using code 18. Both then make a run of tryapplydropdown
' calls, each pairing a column key from StringStore with one second key fixed per method. Both
' store their table in the shared dtFams field, so it holds whichever load ran last.
' loClientMaster must be set before either method runs, and any failure is sent to
' gblFuncs.ManageException.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports TORVEDOR

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Both loaders call getnomineedetail on this object, so calling either one while it is Nothing
    ''' raises an exception that ends in ManageException.
    ''' </summary>
    Dim loClientMaster As clsClientMaster
    ''' <summary>
    ''' Both loaders overwrite this on every call, so it holds only the table from the latest load,
    ''' not one table per grid.
    ''' </summary>
    Dim dtFams As DataTable


    ''' <summary>
    ''' Fetches the records for the given selection with request code 19, binds them to
    ''' grconldnmguardian and then applies the dropdowns. The integer is sent as text, so 42 goes
    ''' over as "42".
    ''' </summary>
    Private Sub getnomineedetails1(iconselect As Integer)
        Dim strXML As String = ""
        Try
            ' The arguments are the global connection key, the request code, the selection as
            ' text, an empty string and the user profile key. Only the code and the target grid
            ' differ from getnomineedetails.
            strXML = loClientMaster.getnomineedetail(gblFuncs.gblConnectKey, 19, CStr(iconselect), "", gblFuncs.gblUsrProfileKey)
            ' The same profile key passed to the query is needed again to convert the XML reply
            ' into a table.
            dtFams = gblFuncs.ConvertXMLToDataSet(strXML, gblFuncs.gblUsrProfileKey)
            ' The grid is bound before the dropdown calls run, so if one of those calls throws,
            ' the grid stays filled and the remaining calls are skipped.
            loUsrLDDetails.grconldnmguardian.DataSource = dtFams

            ' Every call in this run shares the same second key. This list starts with 2246204 and
            ' leaves out 2246605, 2246634 and 2246671, which only getnomineedetails uses.
            tryapplydropdown(StringStore.GetString(2246204), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246224), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(1253637), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(1253652), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(1253667), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246239), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246268), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(1253703), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(1253720), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246281), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(1253807), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246294), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246313), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246332), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246351), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(1253843), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246370), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246393), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(1253824), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246410), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246423), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246448), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246473), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246494), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246515), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246542), StringStore.GetString(2246215))
            tryapplydropdown(StringStore.GetString(2246571), StringStore.GetString(2246215))

        Catch Ex As Exception
            ' Any failure in the fetch, the conversion, the binding or the dropdown calls is
            ' passed to ManageException with this form, and the method then returns normally.
            gblFuncs.ManageException(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of getnomineedetails1 that uses request code 18, binds to grconldnominee and
    ''' replaces dtFams with its own table.
    ''' </summary>
    Private Sub getnomineedetails(iconselect As Integer)
        Dim strXML As String = String.Empty
        Try
            strXML = loClientMaster.getnomineedetail(gblFuncs.gblConnectKey, 18, CStr(iconselect), "", gblFuncs.gblUsrProfileKey)
            dtFams = gblFuncs.ConvertXMLToDataSet(strXML, gblFuncs.gblUsrProfileKey)
            ' If this method runs after getnomineedetails1, dtFams no longer refers to the table
            ' behind grconldnmguardian.
            loUsrLDDetails.grconldnominee.DataSource = dtFams

            ' Most column keys match those in getnomineedetails1, but the order differs and three
            ' extra keys are included. A column added to one list is therefore not picked up by
            ' the other.
            tryapplydropdown(StringStore.GetString(2246224), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(1253637), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(1253652), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(1253667), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246239), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246268), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(1253703), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(1253720), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246281), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(1253807), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246294), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246313), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246332), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246351), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(1253843), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246370), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246393), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(1253824), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246410), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246423), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246605), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246634), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246494), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246515), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246542), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246571), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246448), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246473), StringStore.GetString(2246598))
            tryapplydropdown(StringStore.GetString(2246671), StringStore.GetString(2246598))

        Catch Ex As Exception
            ' The error is reported in the same way as in getnomineedetails1, and nothing is
            ' rethrown.
            gblFuncs.ManageException(Ex, Me)
        End Try
    End Sub
End Class
