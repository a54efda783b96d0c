' Backs the depository master form. It builds SQL against an MSDepository table whose name is
' suffixed with the form's link value, opens browse and search dialogs to pick a record, and
' formats the current record's fields as labelled text for copying. Every query calls getLink, so
' the form passed to the constructor must be set before any other member is used. A value picked
' in a dialog goes back to the form's FindIndex as a cDisp filter.
Option Compare Text


Public Class ClsCDSLDepositoryMaster_Helper
    Dim FrmDepository As FrmCDSLDepositoryMaster

    Sub New(ByVal FrmDepository As FrmCDSLDepositoryMaster)
        Me.FrmDepository = FrmDepository

    End Sub


    ''' <summary>
    ''' The value read here is appended straight onto the table name in each query, so the table
    ''' used follows the form's current peLink value.
    ''' </summary>
    Public Function getLink()
        getLink = FrmDepository.GetProperValue("", "peLink", "peLink")
    End Function
    Friend Sub FillCombo()
        Dim dtdata As New DataTable
        ' decode maps peLink 0 to Live, 1 to Test and any other value to UnKnown, and the grouping
        ' yields one row per distinct link.
        Dim qry = "select decode(peLink,0,'Live',1,'Test','UnKnown')  peDisp,peLink peID from MSDepository" & getLink() & "" & " Group By peLink Order By peLink"
        FrmDepository.FillDNFillDisplay(qry, New String() {"peLink"}, Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The default qrytype 3 gives the display columns, showing FreezeFlags Y as Freezed and N as
    ''' Open; any other qrytype selects every column.
    ''' </summary>
    Friend Function GetQuery(Optional ByVal qrytype As Integer = 3)
        Dim qry As String
        If qrytype = 3 Then
            qry = "select  dpId,dpName,Category,Address1,Address2,Address3,Address4,Pincode,PhoneNo,Fax,decode(FreezeFlags,'Y','Freezed','N','Open') FreezeFlags from MSDepository" & getLink() & " "
        Else
            qry = "Select * from MSDepository" & getLink() & " "
        End If
        Return qry
    End Function
    Friend Sub FindCode()
        Dim cqry As String = ""


        cqry = "select dpId cDisp,dpName,Category,Address1,Address2,Address3,Address4,Pincode,PhoneNo,Fax from MSDepository" & getLink() & " Order By DpId"
        Dim countercode As New FrmCommonBrowse
        With countercode
            .pcBrowFormCap = "Browes Depository Master"
            .pcBrowQuery = cqry

            .mbmultivalue = True
            .ShowDialog(FrmDepository)
        End With

        Dim values() As String
        ' The browse result is tab-separated, and its first field is the dpId, which the query
        ' aliases as cDisp for the FindIndex match.
        values = Split(countercode.pcBrowRetString, Chr(9))
        ' The dialog is disposed only after its return string has been read.
        countercode.Dispose()

        Dim cfindone As String
        If values.Count > 0 Then
            cfindone = String.Format("cDisp='{0}'", values(0))
            FrmDepository.FindIndex(cfindone, Nothing, True, True)
        End If
    End Sub
    Friend Sub Search()
        Dim cqry As String = ""


        cqry = "select dpId,dpName from MSDepository" & getLink() & " Order By DpId"
        Dim mAddress2 As New frmCommonSearch
        With mAddress2
            .pcSearchFormCap = ""
            .SearchSQL = cqry
            .SearchFiledsList = "DPID,DPName"
            .ShowDialog(FrmDepository)
        End With
        Dim values() As String
        ' The search result is split on Chr(26), and its first part is matched against cDisp.
        values = Split(mAddress2.pcSearchRetString, Chr(26))
        mAddress2.Dispose()
        If values.Count > 0 Then
            FrmDepository.FindIndex(String.Format("cDisp='{0}'", values(0)), Nothing, True, False)
        End If
    End Sub
    Friend Sub CopylDepositoryMaster()
        Dim mval As String
        Dim mcArrayList As New ArrayList
        With mcArrayList

            .Add(Chr(13) & Chr(10))
            .Add("Clearing Corporation          :" & " " & FrmDepository.mCucat)
            .Add("DPID                          :" & " " & FrmDepository.cTxtDPID.Text.ToString.Trim)
            .Add("Name                          :" & " " & FrmDepository.cTxtDPName.Text.ToString.Trim)
            .Add("Address1                      :" & " " & FrmDepository.cTxtAddress1.Text.ToString.Trim)
            .Add("Address2                      :" & " " & FrmDepository.cTxtAddress2.Text.ToString.Trim)
            .Add("Address3                      :" & " " & FrmDepository.cTxtAddress3.Text.ToString.Trim)
            .Add("Address4                      :" & " " & FrmDepository.cTxtAddress4.Text.ToString.Trim)
            .Add("Pincode                       :" & " " & FrmDepository.cTxtPinCode.Text.ToString.Trim)
            .Add("Phoneno                       :" & " " & FrmDepository.cTxtPhoneNo.Text.ToString.Trim)
            .Add("Fax No                        :" & " " & FrmDepository.cTxtFax.Text.ToString.Trim)
        End With

        mval = ""
        mval = FncGetCopyString("Depository Master", mcArrayList, gLoginUser, gCompanyName, gDatabaseNames(0), 1L)
        ' The first two characters of the returned string are a status code, and the rest is the
        ' message shown in either branch.
        If mval.Substring(0, 2) <> "OK" Then
            Dim result As DialogResult = ShowMessageBox(mval.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, FrmDepository)
        Else
            ShowMessageBox(mval.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, FrmDepository)
        End If

    End Sub

End Class
