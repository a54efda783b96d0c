''' <summary>
''' Represents a depository detail with relevant information.
''' </summary>
Public Class DPDetail : Inherits RequestStructBase

#Region "Fields"

    ''' <summary>
    ''' Only this flag starts empty, while DeleteFlag and DdpiFlag start as "False", so a new record
    ''' reads as not marked for deletion and with DdpiFlag off.
    ''' </summary>
    Private _isDefaultFlag As String = String.Empty
    Private _dpCode As String = String.Empty
    Private _dpId As String = String.Empty
    Private _dpName As String = String.Empty
    Private _deleteFlag As String = "False"
    Private _ddpiFlag As String = "False"

    ''' <summary>
    ''' Gets or sets the changed state of the depository detail.
    ''' </summary>
    Public Property DPChanged As String = "False"

    ''' <summary>
    ''' Gets or sets the flag indicating if this is the default depository.
    ''' </summary>
    Public Property IsDefaultFlag As String
        Get
            Return _isDefaultFlag
        End Get
        Set(value As String)
            ' DPChanged is separate from the bank record's flag, so each record tracks only its
            ' own edits.
            Dim changedState As String = DPChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            ' This compares against the old value still in the field, so it must stay ahead of the
            ' assignment below.
            Me.PropertyValueChanged(Of String, String)(_isDefaultFlag, value, changedState, changedValue, unchangedValue)
            DPChanged = changedState
            _isDefaultFlag = value
            ' Raised on every set, including when the value is unchanged, and only after the field
            ' is updated.
            OnPropertyChanged("IsDefaultFlag")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the DP code.
    ''' </summary>
    Public Property DpCode As String
        Get
            Return _dpCode
        End Get
        Set(value As String)
            Dim changedState As String = DPChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_dpCode, value, changedState, changedValue, unchangedValue)
            DPChanged = changedState
            _dpCode = value
            OnPropertyChanged("DpCode")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the DP ID.
    ''' </summary>
    Public Property DpId As String
        Get
            Return _dpId
        End Get
        Set(value As String)
            Dim changedState As String = DPChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_dpId, value, changedState, changedValue, unchangedValue)
            DPChanged = changedState
            _dpId = value
            OnPropertyChanged("DpId")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the DP name.
    ''' </summary>
    Public Property DpName As String
        Get
            Return _dpName
        End Get
        Set(value As String)
            Dim changedState As String = DPChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            Me.PropertyValueChanged(Of String, String)(_dpName, value, changedState, changedValue, unchangedValue)
            DPChanged = changedState
            _dpName = value
            OnPropertyChanged("DpName")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the flag indicating if the record is marked for deletion.
    ''' </summary>
    Public Property DeleteFlag As String
        Get
            Return _deleteFlag
        End Get
        Set(value As String)
            Dim changedState As String = DPChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            ' A deletion mark goes through the same change tracking as any other edit, so setting
            ' it is recorded in DPChanged the same way.
            Me.PropertyValueChanged(Of String, String)(_deleteFlag, value, changedState, changedValue, unchangedValue)
            DPChanged = changedState
            _deleteFlag = value
            OnPropertyChanged("DeleteFlag")
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the DDPI flag.
    ''' </summary>
    Public Property DdpiFlag As String
        Get
            Return _ddpiFlag
        End Get
        Set(value As String)
            Dim changedState As String = DPChanged
            Dim changedValue As String = "True"
            Dim unchangedValue As String = "False"
            ' Flag values here are the strings "True" and "False", matching the initial "False"
            ' and the values the other setters pass.
            Me.PropertyValueChanged(Of String, String)(_ddpiFlag, value, changedState, changedValue, unchangedValue)
            DPChanged = changedState
            _ddpiFlag = value
            OnPropertyChanged("DdpiFlag")
        End Set
    End Property


#End Region

End Class
