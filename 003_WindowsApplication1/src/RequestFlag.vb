' Holds two dozen per-category string flags for a request and reports whether any of them is "Y".
' The constructor fills every flag with one value, and IsEdited reads them all. Option Compare
' Text makes the "Y" tests case-insensitive, so "y" also counts.
Option Compare Text

''' <summary>
''' Being a structure, it is copied on assignment, so setting a flag on a copy leaves the original
''' unchanged; the implicit parameterless constructor leaves every flag Nothing.
''' </summary>
Friend Structure RequestFlag
    Friend BANKFLAG As String
    Friend DPFLAG As String
    Friend ADDRESSFLAG As String
    Friend CONTACTFLAG As String
    Friend POAFLAG As String
    Friend THIRDPARTYFLAG As String
    Friend TRADEACCLOSUREFLAG As String
    Friend DEMATACCLOSUREFLAG As String
    Friend SEGMENTFLAG As String
    Friend DORMANTFLAG As String
    Friend EXPOSURESCHEMEFLAG As String
    Friend SMSFLAG As String
    Friend NOMINATIONFLAG As String
    Friend SIGNATUREFLAG As String
    Friend PANFLAG As String
    Friend ECONTRACTFLAG As String
    Friend NAMECHANGEFLAG As String
    Friend ONLINEDIETFLAG As String
    Friend IDPROOFFLAG As String
    Friend DPNOMINATIONFLAG As String
    Friend AUTHORISATIONFLAG As String
    Friend ANNUALINCOMEFLAG As String
    Friend DELINKINGFLAG As String
    Friend COMMODITYFLAG As String

    ''' <summary>
    ''' Passing "Y" marks all 24 categories at once, and any other value marks none; single fields
    ''' are then set directly.
    ''' </summary>
    Public Sub New(ByVal Flag As String)
        BANKFLAG = Flag
        DPFLAG = Flag
        ADDRESSFLAG = Flag
        CONTACTFLAG = Flag
        POAFLAG = Flag
        THIRDPARTYFLAG = Flag
        TRADEACCLOSUREFLAG = Flag
        DEMATACCLOSUREFLAG = Flag
        SEGMENTFLAG = Flag
        DORMANTFLAG = Flag
        EXPOSURESCHEMEFLAG = Flag
        SMSFLAG = Flag
        NOMINATIONFLAG = Flag
        SIGNATUREFLAG = Flag
        PANFLAG = Flag
        ECONTRACTFLAG = Flag
        NAMECHANGEFLAG = Flag
        ONLINEDIETFLAG = Flag
        IDPROOFFLAG = Flag
        DPNOMINATIONFLAG = Flag
        AUTHORISATIONFLAG = Flag
        ANNUALINCOMEFLAG = Flag
        DELINKINGFLAG = Flag
        COMMODITYFLAG = Flag
    End Sub

    ''' <summary>
    ''' Example: New("N") followed by PANFLAG = "y" gives True.
    ''' </summary>
    Friend ReadOnly Property IsEdited() As Boolean
        Get
            ' A Nothing flag compares as an empty string, so unset fields never match; padded
            ' values such as " Y" don't match either.
            If BANKFLAG = "Y" Or DPFLAG = "Y" Or ADDRESSFLAG = "Y" Or CONTACTFLAG = "Y" Or
                            POAFLAG = "Y" Or THIRDPARTYFLAG = "Y" Or TRADEACCLOSUREFLAG = "Y" Or
                            DEMATACCLOSUREFLAG = "Y" Or SEGMENTFLAG = "Y" Or DORMANTFLAG = "Y" Or
                            EXPOSURESCHEMEFLAG = "Y" Or SMSFLAG = "Y" Or NOMINATIONFLAG = "Y" Or
                            SIGNATUREFLAG = "Y" Or PANFLAG = "Y" Or ECONTRACTFLAG = "Y" Or NAMECHANGEFLAG = "Y" Or
                            ONLINEDIETFLAG = "Y" Or IDPROOFFLAG = "Y" Or DPNOMINATIONFLAG = "Y" Or
                            AUTHORISATIONFLAG = "Y" Or ANNUALINCOMEFLAG = "Y" Or DELINKINGFLAG = "Y" Or COMMODITYFLAG = "Y" Then Return True
            ' Reached only when none of the 24 flags equals "Y".
            Return False
        End Get
    End Property

End Structure
