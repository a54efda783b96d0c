''' <summary>
''' Holds required help strings for a series code and its option type.
''' </summary>
Public Class DalvezoBlockSeries

    Private ctxtSeriesCode As String = " ( Required Field ) Series Code . "
    Private cbooption As String = " ( Required Field ) Option Type for series. "

End Class
