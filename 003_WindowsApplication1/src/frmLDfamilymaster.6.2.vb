' Builds the family master form's browse query and fills the status type lookup. GetBrowseQuery
' returns fixed SQL that reads family accounts over a database link, renaming columns to captions.
' The lookup gets its rows from LD_DataTable, using the global login values, when its handle is
' created.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns


Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "This Form'ss Delegate"
    ''' <summary>
    ''' Nine parameterless delegate types, so each can point to any Sub that takes no arguments.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
#End Region
    Private Function GetBrowseQuery() As String
        'Order By 
        Dim mFamily As String

        ' Decode maps NBLOCKONLY 1 to Yes and any other value, null included, to No; rows come
        ' back sorted by OOWNCODE.
        mFamily = " Select OOWNCODE as ""FamilyCode"",FIRMNUMBER as ""FirmNumber"",FIBSACCT as ""FamilyName"",   ADDRESS1 as ""Address1"",ADDRESS2 as ""Address2"",ADDRESS3 as ""Address3"", CITY as ""City"", PINCODE as ""Pincode"", CSTATE as ""State"",  COUNTRY as ""Country"", BRCODE as ""Branch"", CINTERESTCODE as ""InterestA/c"",COMGEOACRONYM as ""OmgeoAcronym"",  NINSTFAMILY as ""Institution"",CMOBILENO as ""Mobile"",decode(NBLOCKONLY,1,'Yes','No') as ""BlockFamily"",NOMGEOCTM as ""Omgeoctm""  FROM LDBO.famaccts@CMLDLINK order by OOWNCODE "

        Return mFamily
    End Function
#Region "ComboIstrumentType._HandleCreated()"
    Private Sub leStatusType_HandleCreated(sender As Object, e As EventArgs) Handles leStatusType.HandleCreated
        Dim mEx, mQry As String
        mQry = "" : mEx = ""
        Try

            ' Setup runs only while no data source is set, so a recreated handle does not add the
            ' column twice.
            If leStatusType.Properties.DataSource Is Nothing Then

                ' Each Union All adds one fixed row from dual under the same column name, giving
                ' four choices in this order.
                mQry = mQry + "Select  'Branch Office' as " & Chr(34) & "CSTATUSTYPE" & Chr(34) & " from dual "
                mQry = mQry + " Union All Select 'Personal Family' as " & Chr(34) & "CSTATUSTYPE" & Chr(34) & " from dual "
                mQry = mQry + " Union All Select 'Franchise InHouse' as " & Chr(34) & "CSTATUSTYPE" & Chr(34) & " from dual "
                mQry = mQry + " Union All Select 'Franchise' as " & Chr(34) & "CSTATUSTYPE" & Chr(34) & " from dual "

                With leStatusType
                    .Properties.DataSource = LD_DataTable(mQry, gcUserId, gcUserPass, gcDataString(0), mEx).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("CSTATUSTYPE", 40, "Status Type"))
                    ' Display and value members are both CSTATUSTYPE, so the stored value is the
                    ' shown text.
                    .Properties.DisplayMember = "CSTATUSTYPE"
                    .Properties.ValueMember = "CSTATUSTYPE"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With

            End If

        Catch ex As Exception
            ' On an exception the data source stays unset, so the next handle creation tries
            ' again.
            CatchOperations(ex, Nothing)
        End Try


    End Sub
#End Region

End Class
