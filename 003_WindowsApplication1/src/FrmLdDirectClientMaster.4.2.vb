' Loads firm, depository and client lists through the cmldlink database link and binds them to the
' form's DevExpress grids and lookups. Each method sends its SQL through LD_DataTable with the
' global credentials and passes any exception to CatchOperations. The methods share form fields:
' moAllFirm holds every firm with a Select flag, moDTFirmNumber holds the firms tied to one
' client, and mcFirm holds the firm list that GetDpID and GetMainClientCode filter on when mcUact
' is "I" or "U". DisplayRecord sets mcFirm from the stored record, so it must run before those two
' loaders if their filter is to match that record. Option Compare Text makes string comparisons
' here ignore case, so "i" equals "I".
Option Compare Text

Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Binds the full firm list to the grid, then, for a given client code, ticks the Select box of
    ''' each firm that client is registered under and shows one such firm's name in chkCmbFirm.
    ''' </summary>
    Private Sub GetFirmNumberGrid(ByVal OwnCode As String, Optional ByVal Firm As String = Nothing)
        Try
            ' additional - as per usager required 
            Dim lcQuery As String = ""
            Dim lcErr As String = ""

            ' Every firm starts with Select = 0, so nothing is ticked until the client's firms are
            ' matched below.
            lcQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            grConFirm.DataSource = moAllFirm
            If OwnCode <> "" Then
                Dim lcQuery1 As String = ""
                Dim lcErr1 As String = ""

                ' Quotes are doubled so that a code such as O'K is sent as 'O''K' and stays one
                ' literal.
                lcQuery1 = " select distinct 0  as ""Select"", directclientsinfo.firmnumber  as ""FirmNumber"", tblfirmcreation.cfirmname as ""Firm""  from ldbo.directclientsinfo@cmldlink, ldbo.tblfirmcreation@cmldlink where directclientsinfo.firmnumber = tblfirmcreation.cuserfirmcode and directclientsinfo.oowncode='" & OwnCode.Replace("'", "''") & "'"

                ' Firm defaults to Nothing, which VB string comparison treats as equal to "", so
                ' in that case no firm filter is added.
                If Firm <> "" Then
                    lcQuery1 = lcQuery1 & " and directclientsinfo.firmnumber='" & Firm.Replace("'", "''") & "'"
                End If


                moDTFirmNumber = LD_DataTable(lcQuery1, gcUserId, gcUserPass, gcDataString(0), lcErr1)

                If Not moDTFirmNumber Is Nothing Then
                    If moDTFirmNumber.Rows.Count > 0 Then
                        Dim liCount As Integer = 0
                        For liCount = 0 To moDTFirmNumber.Rows.Count

                            ' The Select column comes back as a number, so the check edit maps 1
                            ' to checked and 0 or null to unchecked.
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With

                            Dim lcJoinFirm As IEnumerable(Of DataRow)

                            ' An inner join on FirmNumber keeps only the rows of all firms that
                            ' also appear for this client; if the client has firms 01 and 03, only
                            ' those two rows of moAllFirm get Select = 1.
                            lcJoinFirm = From dt As DataRow In moAllFirm.Rows Join mt In moDTFirmNumber.AsEnumerable On dt("FirmNumber") Equals mt("FirmNumber") Select dt

                            For Each dr As DataRow In lcJoinFirm.ToList

                                dr("Select") = 1

                            Next

                            grConFirm.DataSource = moAllFirm
                            grVwFirm.Columns("Select").ColumnEdit = RepositoryItemCheckEdit1

                        Next
                        ' Takes the name from the first returned row, and the query sets no order.
                        chkCmbFirm.Text = moDTFirmNumber.Rows(0)("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Binds every firm to the grid and also to chkCmbFirm, running the same query a second time
    ''' for the combo, which shows the firm name and keeps the firm number as its value.
    ''' </summary>
    Private Sub GetAllFirmNumber()
        Try

            Dim lcQuery As String = ""
            Dim lcErr As String = ""
            lcQuery = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            grConFirm.DataSource = moAllFirm
            With chkCmbFirm
                .Properties.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"


            End With
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub GetDpID()
        Try

            Dim lcQuery As String = ""
            Dim lcErr As String = ""

            lcQuery = " select tbldpmaster.cdpcode as ""DpID"",tbldpmaster.cdepositoryname ""DpName"" from  tbldpmaster@cmldlink "

            ' Insert and update modes limit depositories to the firms in mcFirm; any other mode
            ' lists them all.
            If mcUact = "I" Or mcUact = "U" Then
                ' Quotes are doubled first, then each ", " becomes "','", so "01, 02" turns into
                ' ('01','02'); reversing the two steps would double the quotes this step adds.
                lcQuery = lcQuery & " where  tbldpmaster.cfirmnumber in " & String.Format("('{0}')", mcFirm.ToString.Replace("'", "''").Replace(", ", "','"))
            End If

            moDTDpID = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            With leDpId
                .Properties.DataSource = moDTDpID
                .Properties.DisplayMember = "DpID"
                .Properties.ValueMember = "DpID"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub GetMainClientCode()
        Try
            Dim lcQuery As String = ""
            Dim lcErr As String = ""

            lcQuery = " select ldfibs.oowncode as ""ClientCode"",ldfibs.fibsacct as ""ClientName"" from ldfibs@cmldlink "

            If mcUact = "I" Or mcUact = "U" Then
                ' Uses the same firm filter as GetDpID, built from mcFirm the same way.
                lcQuery = lcQuery & " where ldfibs.firmnumber in " & String.Format("('{0}')", mcFirm.ToString.Replace("'", "''").Replace(", ", "','"))
            End If

            moDTClinet = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            With leMainClientCode
                .Properties.DataSource = moDTClinet
                .Properties.DisplayMember = "ClientCode"
                .Properties.ValueMember = "ClientCode"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub GetAllDataGrid()
        Try
            Dim lcQuery As String = ""
            Dim lcErr As String = ""
            lcQuery = lcQuery & " select directInfo.Firmnumber as ""Firm"", directInfo.Oowncode as ""Client Code"",  directInfo.Fibsacct as ""Client Name"", directInfo.Subcode as ""Main Client Code"", directInfo.Dpcode as ""DpCode"" from ldbo.directclientsinfo@cmldlink directInfo "

            grConAllData.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up one direct client by its code and copies the first matching row into the edit
    ''' controls; with no match, the controls keep their current values.
    ''' </summary>
    Private Sub DisplayRecord(ByVal ClientCode As String)
        Try
            Dim lcQuery As String = ""
            Dim lcErr As String = ""

            lcQuery = lcQuery & " select directInfo.Firmnumber as ""Firm"", directInfo.Oowncode as ""Client Code"",  directInfo.Fibsacct as ""Client Name"", directInfo.Subcode as ""Main Client Code"", directInfo.Dpcode as ""DpCode"", directInfo.Dpid as ""Dp Id"" from ldbo.directclientsinfo@cmldlink directInfo  where directInfo.Oowncode='" & Replace(ClientCode, "'", "''") & "'"

            Dim loTable As New DataTable

            loTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)

            If loTable.Rows.Count > 0 Then

                ' Stored in mcFirm so that the firm-filtered lookups in GetDpID and
                ' GetMainClientCode follow this record.
                mcFirm = loTable.Rows(0)("Firm").ToString

                cTxtClientCode.Text = loTable.Rows(0)("Client Code").ToString
                cTxtClientName.Text = loTable.Rows(0)("Client Name").ToString
                cTxtDpCode.Text = loTable.Rows(0)("DpCode").ToString
                leDpId.Text = loTable.Rows(0)("Dp Id").ToString
                leMainClientCode.Text = loTable.Rows(0)("Main Client Code").ToString
                ' The integer argument is converted to the string "0" for OwnCode.
                GetFirmNumberGrid(0)

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


End Class
