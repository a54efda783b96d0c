' Keeps the Poa category screen's help texts as private strings, where firm, code and name are
' required and the maximum benefit is not.
Option Strict Off
Public Class LDPoaCategoryMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtCategoryCode As String = " ( Required Field ) Poa Category Code. "
    Private ctxtCategoryName As String = " ( Required Field ) Category name . "
    Private dtxtMaxPoaBenefit As String = " Max Poa benefit . "

End Class
