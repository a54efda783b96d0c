' Keeps the product screen's help texts as private strings, one per entry field.
Option Strict Off
Public Class LDProductMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm name. "
    Private ntxtProductCode As String = " ( Required Field ) Product Code. "
    Private ctxtProductName As String = " ( Required Field ) Product Name. "
    ''' <summary>
    ''' Only firm name, product code and product name above are marked required, while type,
    ''' suffixes, profile, segment and front-end code are optional.
    ''' </summary>
    Private cboProdType As String = " Product Type. "
    Private ctxtTradeSuffix As String = " Trade suffix of the product. "
    Private ntxtAsianSuffix As String = " Asain Code Suffix of the product. "
    Private ntxtAsianPickDr As String = " Pick only Dr balance of the product . "
    Private ctxtAsianProfile As String = " Asain CERC Profile of the product. "
    Private cboSegment As String = " Asain Segment for the product. "
    Private ctxtFrontEndProdCode As String = " Front End product Code"

End Class
