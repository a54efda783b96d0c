Option Compare Text

' The globals, messages and data helpers that brokerage variation's pieces (frmBrokVariation, written in other programs)
' name and no file declares, written from their callers with only what is called, each handing on to this program's
' own: errors to CatchOperations, queries to GetDataTable (ModDataCall routes them on the login type), the upload to
' Ftptransfer. The screen's SQL is TORVEDOR's getBrokerageVariation (the hidden string table).
Partial Public Class frmBrokVariation
    ' The session, user and connection names the pieces hand TORVEDOR's builder (its first argument: the one session
    ' the builders read through) and its last (gcksinsql: "0", as the other screens give it).
    Private ReadOnly Property MainProcess As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gSQLId As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gAdminID As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private Const gstrClient As String = "0", gsFindestdate As String = "0", gConStr As String = "0", gconMain As String = "0"
    Private ReadOnly gcon As Object = Nothing, gclsmsg As Object = Nothing, gConsott As Object = Nothing
    Private ReadOnly gNavMsg As String() = {""}, gcolBOOKTYPE As String() = {""}
    ' The broker code list's column and the type and code its de-duplication keeps.
    Private ReadOnly arrSearchCols As String() = {"BROKCODE"}
    Private ReadOnly strType As String = "BROK_TYPE", strCode As String = "BROKCODE"
    ' The search window's choices (family, firm, branch) and the separator of its answer.
    Private gsTitle As String, gcbFirm As String, gcbBranch As String
    Private Const gSeparater As String = "¥"
    ' The other program's login flags (its 17th: depository / checker-maker), which this program never sets.
    Private ReadOnly gLoginInfo As String() = Enumerable.Repeat("", 17).ToArray(), gLc As String() = Enumerable.Repeat("", 17).ToArray()
    Private Const ApplicationName As String = "ZENSATRO"
    ' The folders: the local output folder, and the brokerage folders of the other program's offline quote export,
    ' which this program has not.
    Private ReadOnly Property gcLocalPath As String
        Get
            Return gcLocalOutPutFolder
        End Get
    End Property
    Private ReadOnly gBrokerageFolder As String = IO.Path.GetTempPath(), gQuoteofflineexportfolder As String = IO.Path.GetTempPath()
    ' The other program's web service that took the clients of a variation: not here.
    Private ReadOnly gcweb As String = "", gcServiceAddress As String = "", gcServiceToken As String = ""
    Private ReadOnly gaSessionInfo As String() = {""}

    ' The pieces' names for routines the form holds under others: Escape's close, the inputs a chosen firm unlocks, the
    ' product list of the firm, and the clearing after a save.
    Private Sub frmClose()
        blnclose = True
        Close()
    End Sub
    Private Sub validateNarration()
        EnableControls()
    End Sub
    Private Sub leProduct_BeforePopUp(ByVal sender As Object, ByVal e As EventArgs)
        leProduct_Properties_VisibleChanged(sender, e)
    End Sub
    Private Sub ResetControls()
        cleardata()
        Enbleyfalse()
    End Sub
    ' The other program's reader of a brokerage file: the file goes into its brokerage folder.
    Private Function GetBrokerageValueFromCSV(ByVal pcPath As String, ByVal pcReplace As String, ByVal pcExchange As String, ByVal pcSegment As String, ByVal pnHeader As Integer, ByVal poForm As Object) As Boolean
        IO.File.Copy(pcPath, IO.Path.Combine(gBrokerageFolder, IO.Path.GetFileName(pcPath)), True)
        Return True
    End Function

    Private Sub LP_ErrorHandling(ByVal ex As Exception, ByVal poForm As Object)
        CatchOperations(ex, poForm)
    End Sub
    Private Sub handleddlException(ByVal ex As Exception, ByVal poForm As Object)
        CatchOperations(ex, poForm)
    End Sub
    Private Sub HandleError(ByVal ex As Exception, ByVal poForm As Object)
        CatchOperations(ex, poForm)
    End Sub
    Private Function getMsg(ByVal pcKey As String) As String
        Return pcKey
    End Function
    Private Overloads Function getDataTable(ByVal pcSql As String, ByVal poConnection As Object, ByVal poMessages As Object, ByVal pcNavigation As String, ByVal pcList As String, ByVal pcKsinSql As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql)
    End Function
    Private Overloads Function getDataTable(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql)
    End Function
    Private Function GetLookupTable(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql)
    End Function
    Private Function GetDatabyquery(ByVal pcSql As String, ByVal pcConnection As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql)
    End Function
    Private Function SqlConnectionExecute(ByVal pcSql As String, ByVal pcConnection As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql)
    End Function
    Private Function GetMultiselectLookUpEditDataSource(ByVal pcSql As String, ByVal poConnection As Object, ByVal poOther As Object, ByVal pcColumn As String, ByVal pcKey As String, ByVal pcConnection As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql)
    End Function
    Private Function CreateNewFile(ByVal pcFolder As String, ByVal pcName As String) As Boolean
        IO.File.WriteAllText(IO.Path.Combine(pcFolder, pcName), String.Empty)
        Return True
    End Function
    Private Sub sFtpUploading(ByVal pcPath As String, ByVal poForm As Object)
        Ftptransfer(IO.Path.GetDirectoryName(pcPath), IO.Path.GetFileName(pcPath))
    End Sub
    Private Sub LogParameters(ByVal pcName As String, ByVal paParameters As ArrayList)
    End Sub
    Private Function saveClientsforBrok(ByVal pcMethod As String, ByVal paParameters As ArrayList, ByVal pcAddress As String, ByVal pcToken As String, ByVal pcSession As String, ByVal pnOption As Integer) As String
        Return "01Not sent: the brokerage variation service is not here"
    End Function
End Class

Friend NotInheritable Class LoginInfo
    Public Const AppName_Withcompanyname As String = "ZENSATRO - "
End Class

Friend NotInheritable Class gCommon
    Public Const AppCaption As String = "ZENSATRO - "
End Class

''' <summary>The other program's lists over a query with their duplicates dropped: the query's rows, distinct.</summary>
Friend NotInheritable Class clsFDT
    Public Shared Function funDeDup(ByVal pcSql As String, ByVal pcType As String, ByVal pcCode As String, ByVal pcColumn As String, ByVal pcFirmName As String, ByVal pcKsinSql As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql).DefaultView.ToTable(True)
    End Function
End Class
