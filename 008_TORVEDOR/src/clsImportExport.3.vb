' Maps a condition key to a text assembled from the Resources string table, for the part of the
' partial clsImportExport class that sets up import grids. The single method compares the caller's
' key against resource-table entries and returns the matching entry, or several entries joined
' together. Nothing is read from or written to a database here. The connection object is used only
' to hand on any exception raised during the lookup.
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports Resources
Partial Public Class clsImportExport

#Region "Interface Setup's & Entries"
    ''' <summary>
    ''' Returns the text for tcCondition, an empty string when no case matches, or Nothing when an
    ''' exception is caught, because the function's return variable is then never assigned. The
    ''' caller must supply a non-null loclsconnect, since the catch block calls it.
    ''' </summary>
    Public Function setimportgrid(ByVal loclsconnect As clsconnection, ByVal tcCondition As String) As String
        Try
            ' Starting from String.Empty lets the multi-part cases below build their result with
            ' &= alone; on this empty start, the first &= gives the same value as an assignment.
            Dim lcstr As String = String.Empty
            ' The case labels are themselves read from the resource table, so each one is fetched
            ' and compared in order until one matches. Only the first matching case runs, so a key
            ' that appears under two labels would always take the earlier one.
            Select Case tcCondition
                Case StringResources.ReadString(1558769)
                    lcstr = StringResources.ReadString(1560763)
                Case StringResources.ReadString(1558792)
                    lcstr = StringResources.ReadString(1561039)
                Case StringResources.ReadString(1558825)
                    lcstr = StringResources.ReadString(1561335)
                ' Four different keys share one result; a new key that needs this result can be
                ' added to this list.
                Case StringResources.ReadString(1558860), StringResources.ReadString(1558891), StringResources.ReadString(1558922), StringResources.ReadString(1558953)
                    lcstr = StringResources.ReadString(1561537)
                Case StringResources.ReadString(1558990)
                    lcstr = StringResources.ReadString(1561763)
                ' This key and the next one map to the same resource, 1562169. The same pattern
                ' shows up with 1562813 and 1564230 below, so editing that resource changes the
                ' result for every key that uses it.
                Case StringResources.ReadString(1559037)
                    lcstr = StringResources.ReadString(1562169)
                Case StringResources.ReadString(1559090)
                    lcstr = StringResources.ReadString(1562169)
                Case StringResources.ReadString(1559141)
                    lcstr = StringResources.ReadString(1562501)
                Case StringResources.ReadString(1559184)
                    lcstr = StringResources.ReadString(1562813)
                Case StringResources.ReadString(1559217)
                    lcstr = StringResources.ReadString(1562813)
                Case StringResources.ReadString(1559254)
                    lcstr = StringResources.ReadString(1563063)
                Case StringResources.ReadString(1559279)
                    lcstr = StringResources.ReadString(1563591)
                Case StringResources.ReadString(1559324)
                    lcstr = StringResources.ReadString(1563859)
                Case StringResources.ReadString(1559355)
                    lcstr = StringResources.ReadString(1564121)
                Case StringResources.ReadString(1559372)
                    lcstr = StringResources.ReadString(1564230)
                Case StringResources.ReadString(1559395)
                    lcstr = StringResources.ReadString(1564230)
                Case StringResources.ReadString(1559418)
                    lcstr = StringResources.ReadString(1564420)
                Case StringResources.ReadString(1559465)
                    lcstr = StringResources.ReadString(1564630)
                Case StringResources.ReadString(1559490)
                    lcstr = StringResources.ReadString(1564828)
                Case StringResources.ReadString(1559535)
                    lcstr = StringResources.ReadString(1564929)
                Case StringResources.ReadString(1559586)
                    lcstr = StringResources.ReadString(1565143)
                Case StringResources.ReadString(1559633)
                    lcstr = StringResources.ReadString(1565579)
                Case StringResources.ReadString(1559684)
                    lcstr = StringResources.ReadString(1565785)
                ' Three keys map to one resource here, and the next case maps two keys to another.
                Case StringResources.ReadString(1559727), StringResources.ReadString(1559760), StringResources.ReadString(1559797)
                    lcstr = StringResources.ReadString(1565973)
                Case StringResources.ReadString(1559834), StringResources.ReadString(1559871)
                    lcstr = StringResources.ReadString(1566082)
                ' This result is built from fifteen resource entries joined in the order listed,
                ' with no separator added between them. Reordering or dropping a line changes the
                ' returned text.
                Case StringResources.ReadString(1559918)
                    lcstr &= StringResources.ReadString(1566290)
                    lcstr &= StringResources.ReadString(1566632)
                    lcstr &= StringResources.ReadString(1566958)
                    lcstr &= StringResources.ReadString(1567258)
                    lcstr &= StringResources.ReadString(1567546)
                    lcstr &= StringResources.ReadString(1567864)
                    lcstr &= StringResources.ReadString(1568154)
                    lcstr &= StringResources.ReadString(1568488)
                    lcstr &= StringResources.ReadString(1568780)
                    lcstr &= StringResources.ReadString(1569082)
                    lcstr &= StringResources.ReadString(1569378)
                    lcstr &= StringResources.ReadString(1569668)
                    lcstr &= StringResources.ReadString(1569968)
                    lcstr &= StringResources.ReadString(1570268)
                    lcstr &= StringResources.ReadString(1570564)
                ' The multi-part cases below follow the same rule: the pieces are joined exactly
                ' as listed, with nothing inserted between them.
                Case StringResources.ReadString(1559963)
                    lcstr &= StringResources.ReadString(1570750)
                    lcstr &= StringResources.ReadString(1570877)
                    lcstr &= StringResources.ReadString(1571035)
                Case StringResources.ReadString(1560010)
                    lcstr &= StringResources.ReadString(1571183)
                    lcstr &= StringResources.ReadString(1571331)
                Case StringResources.ReadString(1560055)
                    lcstr &= StringResources.ReadString(1571432)
                    lcstr &= StringResources.ReadString(1571602)
                    lcstr &= StringResources.ReadString(1571758)
                    lcstr &= StringResources.ReadString(1571938)
                    lcstr &= StringResources.ReadString(1572180)
                Case StringResources.ReadString(1560106)
                    lcstr = StringResources.ReadString(1572456)
                ' The three pieces appended here, 1572670, 1572836 and 1572976, are repeated under
                ' the key at 1560490, so those two keys return the same text.
                Case StringResources.ReadString(1560149)
                    lcstr &= StringResources.ReadString(1572670)
                    lcstr &= StringResources.ReadString(1572836)
                    lcstr &= StringResources.ReadString(1572976)
                Case StringResources.ReadString(1560190)
                    lcstr &= StringResources.ReadString(1573065)
                Case StringResources.ReadString(1560239)
                    lcstr &= StringResources.ReadString(1573267)
                Case StringResources.ReadString(1560290)
                    lcstr &= StringResources.ReadString(1573411)
                Case StringResources.ReadString(1560351)
                    lcstr &= StringResources.ReadString(1573605)
                Case StringResources.ReadString(1560386)
                    lcstr &= StringResources.ReadString(1573743)
                Case StringResources.ReadString(1560427)
                    lcstr &= StringResources.ReadString(1574013)
                Case StringResources.ReadString(1560490)
                    lcstr &= StringResources.ReadString(1572670)
                    lcstr &= StringResources.ReadString(1572836)
                    lcstr &= StringResources.ReadString(1572976)
                Case StringResources.ReadString(1560513)
                    lcstr &= StringResources.ReadString(1573267)
                Case StringResources.ReadString(1560564)
                    lcstr &= StringResources.ReadString(1573605)
                ' This branch assigns its first piece and then appends two more. Because lcstr is
                ' still empty at that point, the result is the same as using &= for all three.
                Case StringResources.ReadString(1560609)
                    lcstr = StringResources.ReadString(1574233)
                    lcstr &= StringResources.ReadString(1574441)
                    lcstr &= StringResources.ReadString(1574589)
                Case StringResources.ReadString(1560632)
                    lcstr = StringResources.ReadString(1574716)
                Case StringResources.ReadString(1560677)
                    lcstr = StringResources.ReadString(1574898)
                Case StringResources.ReadString(1560738)
                    lcstr = StringResources.ReadString(1575222)
                ' An unmatched key falls through with no action, so lcstr stays String.Empty, and
                ' that empty value is what the caller gets back.
                Case Else
            End Select
            ' The result is assigned through the function name rather than Return. If an exception
            ' is raised before this line, the value is never set.
            setimportgrid = lcstr
        Catch ex As Exception
            ' The exception is passed to the connection object and not rethrown. The caller gets
            ' no error back, only the unassigned Nothing result.
            loclsconnect.catchoperation(ex)
        End Try
    End Function


#End Region
End Class
