' Builds the text of an SQL statement for a client franking lookup and returns it without running
' it. Every clause is read from string resources by numeric id, and the fragments are joined in a
' fixed order. tnAngleselection chooses between two query shapes (1 or 2), and a match of
' tcSendfrankingCalled against a resource value picks one of two variants within each shape.
' Optional date bounds and a company clause are spliced in. When gcKSINSQL matches a resource
' value, the finished text gets a random suffix, is logged and is encrypted before it is returned.
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common
Imports Resources
Partial Public Class clsMasterother

#Region "English standard "


    ''' <summary>
    ''' Returns only the assembled string. The caller must execute it, and must decrypt it first
    ''' when the encryption step ran.
    ''' </summary>
    Public Function getClientfranking(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcSendfrankingCalled As String, _
     ByVal ddpFormEntryDate As String, ByVal ddpFormEntryDateTo As String, ByVal tcCompanyinfo As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lc_sql As String = String.Empty

        ' Only the values 1 and 2 produce text. Any other selection leaves lc_sql empty, and the
        ' result is empty unless the encryption step below adds to it.
        Select Case tnAngleselection
            Case 1
                ' The same resource comparison decides the variant in both cases, so the two If
                ' branches in each case are alternatives and are never combined.
                If tcSendfrankingCalled = StringResources.ReadString(223294) Then
                    lc_sql = ""
                    lc_sql = lc_sql & StringResources.ReadString(2318211)
                    lc_sql = lc_sql & StringResources.ReadString(2318310)
                    lc_sql = lc_sql & StringResources.ReadString(2318395)
                    lc_sql = lc_sql & StringResources.ReadString(2318545)
                    lc_sql = lc_sql & StringResources.ReadString(2318610)
                    lc_sql = lc_sql & StringResources.ReadString(2318691)
                    lc_sql = lc_sql & StringResources.ReadString(2318843)
                    lc_sql = lc_sql & StringResources.ReadString(2318948)
                    ' Only the start date is tested for blank after trimming. When it is present,
                    ' the end date is appended as well, with no test of its own.
                    If Not ddpFormEntryDate.Trim = String.Empty Then
                        lc_sql = lc_sql & StringResources.ReadString(2319086)
                        ' Doubling single quotes keeps the value inside its quoted SQL literal, so
                        ' an input such as O'Brien is emitted as O''Brien.
                        lc_sql = lc_sql & StringResources.ReadString(2319220) & ddpFormEntryDate.Replace("'", "''") & StringResources.ReadString(2319283)
                        ' Fragment 2319086 is appended again so that both the start bound and the
                        ' end bound are preceded by the same text.
                        lc_sql = lc_sql & StringResources.ReadString(2319086)
                        lc_sql = lc_sql & StringResources.ReadString(2319318) & ddpFormEntryDateTo.Replace("'", "''") & StringResources.ReadString(2319381)
                    End If

                    lc_sql = lc_sql & StringResources.ReadString(2319414)
                Else
                    lc_sql = ""
                    lc_sql = lc_sql & StringResources.ReadString(2319485)
                    lc_sql = lc_sql & StringResources.ReadString(2319733)
                    lc_sql = lc_sql & StringResources.ReadString(2319802)
                    lc_sql = lc_sql & StringResources.ReadString(2319867)
                    lc_sql = lc_sql & StringResources.ReadString(2320015)
                    lc_sql = lc_sql & StringResources.ReadString(2320094)
                    ' The company clause is added only on an exact, case-sensitive match of
                    ' tcCompanyinfo with resource 720130.
                    If tcCompanyinfo = StringResources.ReadString(720130) Then lc_sql = lc_sql & StringResources.ReadString(2320175)
                    If Not ddpFormEntryDate.Trim = String.Empty Then
                        lc_sql = lc_sql & StringResources.ReadString(2320248) & ddpFormEntryDate.Replace("'", "''") & StringResources.ReadString(2320329)
                        lc_sql = lc_sql & StringResources.ReadString(2320362) & ddpFormEntryDateTo.Replace("'", "''") & StringResources.ReadString(2320329)
                    End If
                    lc_sql = lc_sql & StringResources.ReadString(2320443)
                End If

            ' Case 2 reuses several fragments from case 1 but has no date-range clauses, so the
            ' date arguments are ignored here.
            Case 2
                If tcSendfrankingCalled = StringResources.ReadString(223294) Then
                    lc_sql = ""
                    lc_sql = lc_sql & StringResources.ReadString(2318211)
                    lc_sql = lc_sql & StringResources.ReadString(2318310)
                    lc_sql = lc_sql & StringResources.ReadString(2320488)
                    lc_sql = lc_sql & StringResources.ReadString(2320563)
                    lc_sql = lc_sql & StringResources.ReadString(2320654)
                    lc_sql = lc_sql & StringResources.ReadString(2320737)
                    lc_sql = lc_sql & StringResources.ReadString(2320852)
                    lc_sql = lc_sql & StringResources.ReadString(2320919)
                    lc_sql = lc_sql & StringResources.ReadString(2318610)
                    lc_sql = lc_sql & StringResources.ReadString(2318691)
                    lc_sql = lc_sql & StringResources.ReadString(2320970)
                    lc_sql = lc_sql & StringResources.ReadString(2321118)
                    lc_sql = lc_sql & StringResources.ReadString(2321209)
                    lc_sql = lc_sql & StringResources.ReadString(2319414)
                Else
                    lc_sql = ""
                    lc_sql = lc_sql & StringResources.ReadString(2321375)
                    lc_sql = lc_sql & StringResources.ReadString(2319733)
                    lc_sql = lc_sql & StringResources.ReadString(2321625)
                    lc_sql = lc_sql & StringResources.ReadString(2319867)
                    lc_sql = lc_sql & StringResources.ReadString(2320015)
                    lc_sql = lc_sql & StringResources.ReadString(2320094)
                    If tcCompanyinfo = StringResources.ReadString(720130) Then lc_sql = lc_sql & StringResources.ReadString(2320175)
                    lc_sql = lc_sql & StringResources.ReadString(2320443)
                End If

        End Select

        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single in [0, 1). It is stored in the class field RandomNum and
            ' appended, so repeated calls yield differing statement text.
            RandomNum = Rnd()
            lc_sql &= StringResources.ReadString(2146) & RandomNum
            ' The first log entry captures the plain SQL before encryption, and the second records
            ' the encrypted form.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & lc_sql)
            lc_sql = CommonCryptoEngine.EncryptSql(lc_sql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & lc_sql)
        End If
        Return lc_sql
    End Function

#End Region


End Class
