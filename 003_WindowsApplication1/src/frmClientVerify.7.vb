' Loads a customer's stored signature image from the ccmcsign table into one of four picture
' boxes, chosen by the category passed to showSignature. Each branch builds a SELECT that renames
' its signature column to LDSIGN and sorts newest first. It may append a random value and encrypt
' the text, then runs it through CoreEngine.GetDataTable. Finally it binds the picture's image
' property to LDSIGN, so the first row returned is shown. Option Compare Text makes every string
' comparison here case-insensitive, including the Select Case and the "enable" and "Y" flag
' checks.
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR

Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the random value appended to the latest encrypted query; each encrypted branch
    ''' overwrites it, so it reflects only the last call.
    ''' </summary>
    Private comID As String

    ''' <summary>
    ''' Works only through the picture boxes. custID filters the three customer branches and docseq
    ''' filters the CDSLPOA branch; a category matching no Case leaves every picture untouched.
    ''' </summary>
    Private Sub showSignature(ByRef field As String, _
            ByVal custID As Integer, ByRef cstCategory As String, _
            Optional ByVal ldchashValue As String = "1", _
            Optional ByRef bncdslhashValue As String = "", _
            Optional ByVal docseq As Int32 = 1, _
            Optional ByVal cmaccnum As String = "0000000")

        Dim strWhere As String = ""
        Dim temp_sql As String = ""
        Select Case cstCategory
            Case clsCustomerCategory.eLDSIGN
                ' Clearing first keeps a binding from an earlier customer from lingering, and
                ' WinForms rejects a second binding to the same property, so the Add below would
                ' fail without it.
                picldsignature.DataBindings.Clear()
                temp_sql = ""
                temp_sql = temp_sql + "SELECT LDSIGN"
                temp_sql = temp_sql + " FROM ccmcsign"
                ' For custID 42 the text becomes "SELECT LDSIGN FROM ccmcsign WHERE CMASEQ = 42
                ' AND LDCONSENT ='Y' ORDER BY lddate desc,ldtime desc ".
                temp_sql = temp_sql + " WHERE CMASEQ = " & custID & " "
                temp_sql = temp_sql + "AND LDCONSENT ='Y'"
                temp_sql = temp_sql + " ORDER BY lddate desc,ldtime desc "
                If clsGlobalParameter.ENCRYPTED_HASH = "enable" Then
                    ' Rnd() returns a Single that is turned into text here, so each call appends a
                    ' different value after " && " and the plaintext given to EncryptSql differs
                    ' from call to call.
                    comID = Rnd()
                    temp_sql += " && " + comID
                    Logger.WriteLog(LogCategory.DEBUG, "encrypted sql : " & temp_sql)
                    temp_sql = CommonCryptoEngine.EncryptSql(temp_sql, CCMService.Common.Constant.CommonConstants.HashKey)
                    Logger.WriteLog(LogCategory.DEBUG, "encrypted sql encrypted by internal key : " & temp_sql)
                End If
                ' If this returns Nothing, the bindings are already cleared but Image is not
                ' reset, so the previous signature stays visible.
                Dim dsgn As DataTable = CoreEngine.GetDataTable(temp_sql, clsGlobalParameter.ccmconnection, clsGlobalParameter.HashKey, clsGlobalParameter.ConnectionParams(0), strWhere, clsGlobalParameter.ENCRYPTED_HASH)
                If Not dsgn Is Nothing Then
                    If dsgn.Rows.Count > 0 Then
                        ' A simple binding to a DataTable follows its current row, which starts at
                        ' the first, so the descending date and time order decides which
                        ' consenting signature appears.
                        picldsignature.DataBindings.Add(New Binding(PROP_IMAGE_PICTURE, dsgn, "LDSIGN"))

                    Else
                        ' Removing bindings does not blank the picture, so an empty result must
                        ' reset Image explicitly.
                        picldsignature.Image = Nothing
                    End If
                End If
                dsgn = Nothing
            Case clsCustomerCategory.eLDCDSL
                ' Runs only when bo_client_categ is "Y" in any case; otherwise picBocdslSignature
                ' keeps its current bindings and image.
                If clsGlobalParameter.bo_client_categ = "Y" Then
                    picBocdslSignature.DataBindings.Clear()
                    temp_sql = ""
                    ' Renaming BOCDSLSIGN to LDSIGN lets every branch bind to the same member
                    ' name; category is selected to act as the last sort key.
                    temp_sql = temp_sql + "SELECT BOCDSLSIGN LDSIGN,category"
                    temp_sql = temp_sql + " FROM ccmcsign"
                    temp_sql = temp_sql + " WHERE CMASEQ = " & custID & " "
                    ' Only rows with BOCONSENT 'A' qualify, and rows tied on acceptance date and
                    ' time are ordered by higher category first.
                    temp_sql = temp_sql + "AND BOCONSENT ='A'"
                    temp_sql = temp_sql + " ORDER BY boaccptdate desc,boaccepttime desc,category desc"
                    If clsGlobalParameter.ENCRYPTED_HASH = "enable" Then
                        comID = Rnd()
                        temp_sql += " && " + comID
                        Logger.WriteLog(LogCategory.DEBUG, "encrypted sql : " & temp_sql)
                        temp_sql = CommonCryptoEngine.EncryptSql(temp_sql, CCMService.Common.Constant.CommonConstants.HashKey)
                        Logger.WriteLog(LogCategory.DEBUG, "encrypted sql encrypted by internal key : " & temp_sql)
                    End If
                    Dim dsgn1 As DataTable = CoreEngine.GetDataTable(temp_sql, clsGlobalParameter.ccmconnection, clsGlobalParameter.HashKey, clsGlobalParameter.ConnectionParams(0), strWhere, clsGlobalParameter.ENCRYPTED_HASH)
                    If Not dsgn1 Is Nothing Then
                        If dsgn1.Rows.Count > 0 Then
                            picBocdslSignature.DataBindings.Add(New Binding(PROP_IMAGE_PICTURE, dsgn1, "LDSIGN"))
                        Else
                            picBocdslSignature.Image = Nothing
                        End If
                    End If
                End If
            Case clsCustomerCategory.eLDNSDL
                ' Gated by BO_CATEGORISATION, not the flag used by the CDSL branch, so either
                ' branch can be active without the other.
                If clsGlobalParameter.BO_CATEGORISATION = "Y" Then
                    picBonsdlSignature.DataBindings.Clear()
                    temp_sql = ""
                    ' Same query shape as the CDSL branch, but it reads BONSDLSIGN and feeds
                    ' picBonsdlSignature.
                    temp_sql = temp_sql + "SELECT BONSDLSIGN LDSIGN,category"
                    temp_sql = temp_sql + " FROM ccmcsign"
                    temp_sql = temp_sql + " WHERE CMASEQ = " & custID & " "
                    temp_sql = temp_sql + "AND BOCONSENT ='A'"
                    temp_sql = temp_sql + " ORDER BY boaccptdate desc,boaccepttime desc,category desc"
                    If clsGlobalParameter.ENCRYPTED_HASH = "enable" Then
                        comID = Rnd()
                        temp_sql += " && " + comID
                        Logger.WriteLog(LogCategory.DEBUG, "encrypted sql : " & temp_sql)
                        temp_sql = CommonCryptoEngine.EncryptSql(temp_sql, CCMService.Common.Constant.CommonConstants.HashKey)
                        Logger.WriteLog(LogCategory.DEBUG, "encrypted sql encrypted by internal key : " & temp_sql)
                    End If
                    Dim dsgn1 As DataTable = CoreEngine.GetDataTable(temp_sql, clsGlobalParameter.ccmconnection, clsGlobalParameter.HashKey, clsGlobalParameter.ConnectionParams(0), strWhere, clsGlobalParameter.ENCRYPTED_HASH)
                    If Not dsgn1 Is Nothing Then
                        If dsgn1.Rows.Count > 0 Then
                            picBonsdlSignature.DataBindings.Add(New Binding(PROP_IMAGE_PICTURE, dsgn1, "LDSIGN"))
                        Else
                            picBonsdlSignature.Image = Nothing
                        End If
                    End If
                End If
            Case CDSLPOA
                picCDSLPOASignature.DataBindings.Clear()
                temp_sql = ""
                temp_sql = temp_sql + "SELECT CDSLPOA_SIGN LDSIGN"
                temp_sql = temp_sql + " FROM ccmcsign"
                ' Filters by docseq (default 1) instead of custID. It also requires CMACATEG to
                ' equal clsGlobalParameter.CdslpoaMaintenance, which is placed into the text
                ' between single quotes.
                temp_sql = temp_sql + " WHERE CDSLPOASEQ = " & docseq & " "
                temp_sql = temp_sql + "AND CDSLPOACONSENT"
                temp_sql = temp_sql + " ='Y'"
                temp_sql = temp_sql + " AND CMACATEG"
                temp_sql = temp_sql + " ="
                temp_sql += " '" & clsGlobalParameter.CdslpoaMaintenance
                ' After newest date and time, AVTAR_PATH ascending and then user_seqnum descending
                ' decide which of several same-time rows comes first and is shown.
                temp_sql = temp_sql + "' ORDER BY LDDATE desc,LDTIME desc,AVTAR_PATH,user_seqnum desc "
                If clsGlobalParameter.ENCRYPTED_HASH = "enable" Then
                    comID = Rnd()
                    temp_sql += " && " + comID
                    Logger.WriteLog(LogCategory.DEBUG, "encrypted sql : " + temp_sql)
                    temp_sql = CommonCryptoEngine.EncryptSql(temp_sql, CCMService.Common.Constant.CommonConstants.HashKey)
                    Logger.WriteLog(LogCategory.DEBUG, "encrypted sql encrypted by internal key : " + temp_sql)
                End If

                Dim dCDSLPOAsign As DataTable = CoreEngine.GetDataTable(temp_sql, clsGlobalParameter.ccmconnection, clsGlobalParameter.HashKey, clsGlobalParameter.ConnectionParams(0), strWhere, clsGlobalParameter.ENCRYPTED_HASH)
                If Not dCDSLPOAsign Is Nothing Then
                    If dCDSLPOAsign.Rows.Count > 0 Then
                        picCDSLPOASignature.DataBindings.Add(New Binding(PROP_IMAGE_PICTURE, dCDSLPOAsign, "LDSIGN"))
                    Else
                        picCDSLPOASignature.Image = Nothing

                    End If
                End If
            Case clsCustomerCategory.eLDSDLSIGN
        End Select
    End Sub

    Private Sub picCDSLPOASignature_DoubleClick(sender As Object, e As EventArgs) Handles picCDSLPOASignature.DoubleClick

    End Sub

    Private Sub picBonsdlSignature_DoubleClick(sender As Object, e As EventArgs) Handles picBonsdlSignature.DoubleClick

    End Sub

    Private Sub picBocdslSignature_DoubleClick(sender As Object, e As EventArgs) Handles picBocdslSignature.DoubleClick

    End Sub

End Class
