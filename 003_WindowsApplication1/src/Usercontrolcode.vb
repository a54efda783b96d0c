Option Compare Text
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms.Design
Imports System.Xml.Serialization
Imports System.Net


#Region "Classes For CcmForm / CcmUserControl Class"
''' <summary>
''' Class for handling XML Files (Creating and Reading)
''' </summary>
Public Class XMLOperation
    ''' <summary>
    ''' File Path
    ''' </summary>
    Private _FileName As String = String.Empty
    ''' <summary>
    ''' File Path Property
    ''' </summary>
    Public Property FileName As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property
    ''' <summary>
    ''' Function to check and set the Filename proper path and corresponding directory
    ''' </summary>
    Private Sub SetFilePath(Optional ByVal pcFilePath As String = Nothing)
        Dim l_oFileInfoSet As FileInfo = Nothing
        Try
            If Not pcFilePath Is Nothing Then
                _FileName = pcFilePath
            Else
                _FileName = AppDomain.CurrentDomain.BaseDirectory & "\Document\UserSecurity.Xml"
            End If
            l_oFileInfoSet = New FileInfo(_FileName)
            If Not l_oFileInfoSet.Directory.Exists Then
                l_oFileInfoSet.Directory.Create()
            End If
        Finally
            l_oFileInfoSet = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Function to create file disclaimer
    ''' </summary>
    Public Function CreateFileDisclaimer(Of T)(ByVal ValToSerialize As T, ByVal pcDirectoryUri As String,
                                               Optional ByVal pcFilePath As String = Nothing) As Boolean
        Try
            '--Set the FilePath
            SetFilePath(pcFilePath)
            '--Check If Directory Exists
            Dim l_DirectoryExists = CheckFtpDirectoryExists(pcDirectoryUri)
            '--If Result.False Then Directory Chatken File Unavailable Else General Exception
            If l_DirectoryExists.Item2 Then Return False
            '-- If Result.True Then Dir Exists Else Create a Dir
            If Not l_DirectoryExists.Item1 Then
                '--Create a Ftp Directory
                If Not CreateFtpDirectory(pcDirectoryUri) Then Return False
            End If
            Dim writer = New XmlSerializer(GetType(T))
            Using file = New StreamWriter(_FileName)
                writer.Serialize(file, ValToSerialize)
            End Using
            'Set File to Read-Only
            Dim FileHandle = New FileInfo(_FileName)
            FileHandle.Attributes = FileAttributes.ReadOnly
            FileHandle = Nothing
            ' The upload result becomes the return value. A port setting that is not numeric makes
            ' CInt throw, which ends in the Catch and returns False.
            Return Ftp_Transfer(_FileName, pcDirectoryUri, Nothing, Nothing, CInt(Val(gcFTPportnumber.Trim)), Nothing)
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        Finally
            '--Need To Delete the temp File
            If CheckFileExists(_FileName) Then
                File.SetAttributes(_FileName, FileAttributes.Normal)
                File.Delete(_FileName)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Function To Create Xml Files for Disclaimer
    ''' </summary>
    Public Function CreateFile(Of T)(ByVal ValToSerialize As T, ByVal pcFileFullName As String) As Boolean
        Try
            '--Set the FilePath
            SetFilePath(pcFileFullName)
            Dim FileHandle = New FileInfo(_FileName)
            Dim writer = New XmlSerializer(GetType(T))
            ' Writing If File Exists
            If FileHandle.Exists Then
                ' CreateFile leaves files ReadOnly and Hidden. StreamWriter cannot overwrite a
                ' file with those attributes, so they are cleared before writing.
                FileHandle.IsReadOnly = False
                FileHandle.Attributes = FileAttributes.Normal
            End If
            Using file = New StreamWriter(_FileName)
                '--Serialize The Vales
                writer.Serialize(file, ValToSerialize)
            End Using
            ' FileHandle still holds the state read before the file was written (missing on a first save).
            FileHandle.Refresh()
            '--Set File To Read Only
            FileHandle.IsReadOnly = True
            ' Assigning Attributes replaces every flag. A later CreateFile on the same path
            ' depends on the block above to clear them.
            FileHandle.Attributes = System.IO.FileAttributes.ReadOnly Or System.IO.FileAttributes.Hidden
            FileHandle = Nothing
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Function to read File Disclaimer
    ''' </summary>
    Public Function ReadFileDisclaimer(Of T)(ByRef DeserializeVal As T, Optional ByVal pcFileName As String = "UserSecurity.Xml") As Boolean
        Dim l_AppPath As String
        Try
            l_AppPath = AppDomain.CurrentDomain.BaseDirectory
            '--Set the FilePath
            SetFilePath(l_AppPath & "Document\" & pcFileName)
            ' A successful download is not taken as proof on its own; the local path is checked
            ' next.
            If Not FtpDownload(l_AppPath, "DOCUMENT/" & pcFileName) Then Return False
            If Not CheckFileExists(_FileName) Then Return False
            Dim reader = New XmlSerializer(GetType(T))
            Using file = New FileStream(_FileName, FileMode.Open)
                DeserializeVal = reader.Deserialize(file)
            End Using

        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Function to read generalised file 
    ''' </summary>
    Public Function ReadFile(Of T)(ByRef DeserializeVal As T, ByVal pcFileFullName As String) As Boolean
        Try
            SetFilePath(pcFileFullName)
            If Not CheckFileExists(_FileName) Then Return False
            Dim reader = New XmlSerializer(GetType(T))
            ' Read access is requested so that files marked ReadOnly by CreateFile can still be
            ' opened.
            Using file = New FileStream(_FileName, FileMode.Open, FileAccess.Read)
                ' A document whose root does not match T makes Deserialize throw, and the method
                ' returns False.
                DeserializeVal = reader.Deserialize(file)
            End Using
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Function to check if the file Exists
    ''' </summary>
    Public Function CheckFileExists(ByVal pcFilePath As String) As Boolean
        Return File.Exists(pcFilePath)
    End Function
    ''' <summary>
    ''' Function to Create a FTP Directory
    ''' </summary>
    ''' <param name="pcDirectoryUri">Directory Uri</param>
    ''' <param name="pcFtpUserId">Ftp Id</param>
    ''' <param name="pcFtpPwd">Ftp Password</param>
    ''' <returns>True /False</returns>
    Public Function CreateFtpDirectory(pcDirectoryUri As String, Optional pcFtpUserId As String = "", Optional pcFtpPwd As String = "") As Boolean
        ' An empty string selects the global FTP credentials.
        Dim lcFtpUserId As String = IIf(pcFtpUserId.Equals(String.Empty), gcFTPUserID, pcFtpUserId)
        Dim lcFtpPassword As String = IIf(pcFtpPwd.Equals(String.Empty), gcFTPUserpassword, pcFtpPwd)
        Dim request As FtpWebRequest = DirectCast(WebRequest.Create(pcDirectoryUri), FtpWebRequest)
        request.Credentials = New NetworkCredential(lcFtpUserId, lcFtpPassword)
        ' Each request uses its own passive, binary connection without keep-alive and without a
        ' proxy.
        request.UsePassive = True
        request.UseBinary = True
        request.KeepAlive = False
        request.Proxy = Nothing
        Try
            request.Method = WebRequestMethods.Ftp.MakeDirectory
            request.GetResponse().Close()
        Catch ex As WebException
            Dim response As FtpWebResponse = TryCast(ex.Response, FtpWebResponse)
            ' The server's status text, when available, is wrapped as the message so that
            ' CatchOperations receives the FTP reply, with the original exception kept as the
            ' inner one.
            Dim message As String = If(response Is Nothing, ex.Message, response.StatusDescription)
            Try
                Throw New Exception(message, ex)
            Catch ex1 As Exception
                CatchOperations(ex1, Nothing)
            End Try
            Return False
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Function to Check if Ftp Directory Exists
    ''' </summary>
    ''' <param name="pcDirectoryUri">Directory Uri</param>
    ''' <param name="pcFtpUserId">Ftp Id</param>
    ''' <param name="pcFtpPwd">Ftp Password</param>
    ''' <returns>Value1=True and Value2=False if Dir Exists
    ''' Value1=False and Value2=False if Dir Doesnt Exists
    ''' Value1=False and Value2=True if Any Exception or File Exists</returns>
    Public Function CheckFtpDirectoryExists(pcDirectoryUri As String, Optional pcFtpUserId As String = "", Optional pcFtpPwd As String = "") As Tuple(Of Boolean, Boolean)
        Dim lcFtpUserId As String = IIf(pcFtpUserId.Equals(String.Empty), gcFTPUserID, pcFtpUserId)
        Dim lcFtpPassword As String = IIf(pcFtpPwd.Equals(String.Empty), gcFTPUserpassword, pcFtpPwd)
        Dim request As FtpWebRequest = DirectCast(WebRequest.Create(pcDirectoryUri), FtpWebRequest)
        request.Credentials = New NetworkCredential(lcFtpUserId, lcFtpPassword)
        request.UsePassive = True
        request.UseBinary = True
        request.KeepAlive = False
        request.Proxy = Nothing
        Try
            ' A directory listing serves as the existence probe. It succeeds for an existing
            ' directory even when that directory is empty.
            request.Method = WebRequestMethods.Ftp.ListDirectory
            Using response = TryCast(request.GetResponse(), FtpWebResponse)
                Using stream = New StreamReader(response.GetResponseStream())
                    ' The listing is read to the end so that the transfer completes before success is
                    ' reported.
                    stream.ReadToEnd()
                End Using
            End Using
            Return New Tuple(Of Boolean, Boolean)(True, False)
        Catch ex As WebException
            Dim errorResponse = TryCast(ex.Response, FtpWebResponse)
            ' Only a 550 reply maps to (False, False). Any other failure, including one with no
            ' FTP response, maps to (False, True).
            If errorResponse IsNot Nothing AndAlso errorResponse.StatusCode.Equals(FtpStatusCode.ActionNotTakenFileUnavailable) Then Return New Tuple(Of Boolean, Boolean)(False, False)
            Dim message As String = If(errorResponse Is Nothing, ex.Message, errorResponse.StatusDescription)
            Try
                Throw New Exception(message, ex)
            Catch ex1 As Exception
                CatchOperations(ex1, Nothing)
            End Try
            Return New Tuple(Of Boolean, Boolean)(False, True)
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return New Tuple(Of Boolean, Boolean)(False, True)
        End Try
    End Function
End Class
''' <summary>
''' Class Inherted From DXERRORPROVIDER DXVALIDATIONPROVIDER to enable and disable validation in a control
''' </summary>
Public Class CCMDXValidationProvider : Inherits DXValidationProvider
    ''' <summary>
    ''' Property To Enable And Disable The Validation
    ''' </summary>
    Private Property EnableValidationToFire As Boolean
    ''' <summary>
    ''' Simple constructor
    ''' </summary>
    Public Sub New()
        ' Validation is on until DisableValidation is called.
        EnableValidationToFire = True
    End Sub
    ''' <summary>
    ''' Simple constructor with Mandatory Controls Collection Parameters
    ''' </summary>
    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
        EnableValidationToFire = True
    End Sub
    ''' <summary>
    ''' Overidding Parent Validating Function with Condition if Validation is Enabled or not
    ''' </summary>
    Protected Overrides Sub Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' When disabled, the base rules do not run and e is left untouched, so focus can leave an
        ' invalid control.
        If EnableValidationToFire Then
            MyBase.Validating(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Function to Enable The Validation 
    ''' </summary>
    Public Sub EnableValidation()
        If Not EnableValidationToFire Then
            EnableValidationToFire = True
        End If
    End Sub
    ''' <summary>
    ''' Function to Disable The Validation 
    ''' </summary>
    Public Sub DisableValidation()
        If EnableValidationToFire Then
            ' Errors are removed from a copy of the invalid-control list, so the loop does not run
            ' over a collection that RemoveControlError may change.
            Dim list As New ArrayList
            list.AddRange(GetInvalidControls())
            For Each c In list
                Me.RemoveControlError(c)
            Next c
            ' The flag is cleared only after existing errors are removed. From then on, Validating
            ' adds no new ones.
            EnableValidationToFire = False
        End If
    End Sub
End Class
#End Region
#Region "Xpo Business Object Sections"
<Persistent("LDBO.TBLCLIENTEMAILFAXMASTER")>
Public Class TBLCLIENTEMAILFAXMASTER : Inherits XPLiteObject
    ''' <summary>
    ''' The key is a composite value and is not generated by XPO.
    ''' </summary>
    <key(False), Persistent()>
    Public key As TBLCLIENTEMAILFAXMASTER_Key
    Public CREPORTNAME As String
    Private _CEMAIL As String = String.Empty
    Public Property CEMAIL() As String
        Get
            Return _CEMAIL
        End Get
        Set(ByVal value As String)
            ' String.Equals ignores Option Compare Text and is case-sensitive. Only the exact "N"
            ' or "No" becomes "No"; every other value, including Nothing, is stored as "Yes".
            If String.Equals(value, "N") OrElse String.Equals(value, "No") Then
                _CEMAIL = "No"
            Else
                _CEMAIL = "Yes"
            End If
        End Set
    End Property
    ''' <summary>
    ''' The property names differ from the column names, so the column is named explicitly.
    ''' </summary>
    <Persistent("NINTERVALDAYS")>
    Public Property INTERVALDAYS As Integer
    <Persistent("DSTARTDATE")>
    Public Property STARTDATE As DateTime
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
End Class
''' <summary>
''' Without a Persistent attribute, the class name is used as the table name.
''' </summary>
Public Class TBLCLIENTMASTER : Inherits XPLiteObject
    <key()>
    Public Property NCOMMONCLIENTNUMBER() As Integer
    Public Property CCLIENTCODE() As String
    Public Property CCLIENTNAME() As String
    Private _tblaccounttype As TBLACCOUNTTYPELOOKUP
    ''' <summary>
    ''' The column holds the NACCOUNTTYPE key of the referenced lookup row.
    ''' </summary>
    <Persistent("NACCOUNTTYPE")>
    Public Property tblaccounttype() As TBLACCOUNTTYPELOOKUP
        Get
            Return _tblaccounttype
        End Get
        Set(ByVal value As TBLACCOUNTTYPELOOKUP)
            ' SetPropertyValue lets XPO track the change. The name passed must match the property
            ' name.
            SetPropertyValue("tblaccounttype", _tblaccounttype, value)
        End Set
    End Property
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
End Class
Public Class TBLACCOUNTTYPELOOKUP : Inherits XPLiteObject
    <key()>
    Public Property NACCOUNTTYPE() As Integer
    Public Property CACCOUNTDESC() As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
End Class
#End Region
''' <summary>
''' ParentControlDesigner lets child controls be dropped onto this panel in the designer.
''' </summary>
<Designer(GetType(ParentControlDesigner))>
Public Class CCMFlowLayoutPanel : Inherits FlowLayoutPanel

End Class
<Designer(GetType(ParentControlDesigner))>
Public Class CcmLDMasterGrid : Inherits DevExpress.XtraGrid.GridControl

End Class
