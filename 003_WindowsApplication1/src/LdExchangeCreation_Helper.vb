''' <summary>
''' Fills a DevExpress lookup with a fixed list of exchange codes and names, built as Operationtype
''' objects in AddOperationtype and bound as the lookup's data source, with the code used both as
''' the stored value and as the shown text.
''' </summary>
Friend Class LdExchangeCreation_Helper

    Public Sub AddOperationtype(ByRef poLookUp As DevExpress.XtraEditors.LookUpEdit)

        ' The lookup shows entries in the order they are added; XC and Z each appear twice, so
        ' those entries share one stored value and cannot be told apart by it.
        Dim lcOperationtypes As New List(Of Operationtype)
        lcOperationtypes.Add(New Operationtype("B", "Bombay"))
        lcOperationtypes.Add(New Operationtype("P", "Poona"))
        lcOperationtypes.Add(New Operationtype("A", "Ahmedabad"))
        lcOperationtypes.Add(New Operationtype("O", "Otc"))
        lcOperationtypes.Add(New Operationtype("I", "Interconnected"))
        lcOperationtypes.Add(New Operationtype("G", "Bangalore"))
        lcOperationtypes.Add(New Operationtype("N", "Nse"))
        lcOperationtypes.Add(New Operationtype("S", "Cochin"))
        lcOperationtypes.Add(New Operationtype("H", "Hyderabad"))
        lcOperationtypes.Add(New Operationtype("D", "Delhi"))
        lcOperationtypes.Add(New Operationtype("X", "NtlComm"))
        lcOperationtypes.Add(New Operationtype("XC", "NSE Currency"))
        lcOperationtypes.Add(New Operationtype("MC", "MCX Currency"))

        lcOperationtypes.Add(New Operationtype("MS", "NSEL"))
        lcOperationtypes.Add(New Operationtype("XC", "NCDEX SPOT"))
        lcOperationtypes.Add(New Operationtype("IG", "Nigeria"))
        lcOperationtypes.Add(New Operationtype("MG", "GBOT"))
        lcOperationtypes.Add(New Operationtype("KE", "Kenya"))
        lcOperationtypes.Add(New Operationtype("SX", "MCX Capital"))
        lcOperationtypes.Add(New Operationtype("C", "Calcutta"))
        lcOperationtypes.Add(New Operationtype("M", "MCX"))
        lcOperationtypes.Add(New Operationtype("E", "India Bull Stock Exchange"))
        lcOperationtypes.Add(New Operationtype("Z", "Foreign Exchange"))
        lcOperationtypes.Add(New Operationtype("Z", "Foreign Exchange"))
        lcOperationtypes.Add(New Operationtype("FX", "BSE Currency"))

        With poLookUp
            ' The lookup reads the Operationtype property by name, so renaming that property
            ' breaks these member settings; Description is never shown.
            .Properties.DataSource = lcOperationtypes
            .Properties.ValueMember = "Operationtype"
            .Properties.DisplayMember = "Operationtype"
        End With

    End Sub

    Friend Class Operationtype

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The first argument is the short code used as the lookup value, and the second is the
        ''' exchange name kept only in Description.
        ''' </summary>
        Public Sub New(ByVal pcOperationType As String, ByVal pcDescription As String)
            Me.Operationtype = pcOperationType
            Me.Description = pcDescription
        End Sub

        Public Property Operationtype() As String
        Public Property Description() As String

    End Class

End Class
