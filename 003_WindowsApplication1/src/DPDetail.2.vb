' Describes one DP row as notifying properties. Each setter passes PropertyValueChanged the old
' value, the new value, this row's DPChanged flag and "Y" and "N" before storing, then raises
' OnPropertyChanged. That flag is independent of the DPChanged on the owning request.
Option Compare Text

Public Class DPDetail
    Inherits RequestStructBase
    ''' <summary>
    ''' The DPChanged auto-property has no initializer, so this line keeps it from starting as
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        DPChanged = "N"

    End Sub
    Public Property DPChanged As String
    Public Property IsDefaultFlag As String
        Get
            Return _IsDefaultFlag
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_IsDefaultFlag, value, DPChanged, "Y", "N")
            _IsDefaultFlag = value
            OnPropertyChanged("IsDefaultFlag")
        End Set
    End Property
    Private _IsDefaultFlag As String = String.Empty

    Public Property DpCode As String
        Get
            Return _DpCode
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpCode, value, DPChanged, "Y", "N")
            _DpCode = value
            OnPropertyChanged("DpCode")
        End Set
    End Property
    Private _DpCode As String = String.Empty

    Public Property DpId As String
        Get
            Return _DpId
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpId, value, DPChanged, "Y", "N")
            _DpId = value
            OnPropertyChanged("DpId")
        End Set
    End Property
    Private _DpId As String = String.Empty

    Public Property DpName As String
        Get
            Return _DpName
        End Get
        Set(ByVal value As String)
            PropertyValueChanged(_DpName, value, DPChanged, "Y", "N")
            _DpName = value
            OnPropertyChanged("DpName")
        End Set
    End Property
    Private _DpName As String = String.Empty
    Public Property DeleteFlag As String
        Get
            Return _DeleteFlag
        End Get
        Set(ByVal value As String)
            ' Deletion is tracked like any other field, so marking a row for deletion also goes
            ' through PropertyValueChanged with this row's DPChanged.
            PropertyValueChanged(_DeleteFlag, value, DPChanged, "Y", "N")
            _DeleteFlag = value
            OnPropertyChanged("DeleteFlag")
        End Set
    End Property
    ''' <summary>
    ''' This field starts at "N" rather than String.Empty, so the first setter call passes "N" as
    ''' the old value.
    ''' </summary>
    Private _DeleteFlag As String = "N"
End Class
