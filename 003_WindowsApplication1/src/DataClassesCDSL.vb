''' <summary>
''' Declares six plain classes, each holding only private string fields with fixed starting values
''' and no members that expose them, so the values are reachable only from inside each class. Many
''' fields repeat across classes with identical values. Every class starts ccsd with the same
''' string. DpId, User, LoginDt, LoginTime and Mode also match wherever they appear. In each class
''' that has both, LoginDt and LoginTime start equal.
''' </summary>
Public Class CDSLCompanyMaster
    Private ccsd As String = "8Y2n5hAdzrBEal05HONwaS0Mc="
    Private DpId As String = "4yfLTEUdkA4="
    Private User As String = "KXbXwhBYf3M="
    Private LoginDt As String = "sO8zmfMU/1c="
    Private LoginTime As String = "sO8zmfMU/1c="
    Private Mode As String = "9AEzjxlopXQ="
    Private CorpOff As String = "40BAoNpGPvg="
    Private CorpAddr1 As String = "I/T8B7uL3E87kA=="
    Private CIty As String = "4xaTWRMiwi4="
    Private Pincode As String = "Ad+30XDXW6E="
    Private State As String = "HcpRii27A0Q="
    Private District As String = "ppfih9SbnEE="
    ''' <summary>
    ''' Phone1 and Fax start with the same string.
    ''' </summary>
    Private Phone1 As String = "XvN1/Tarzc4="
    Private Fax As String = "XvN1/Tarzc4="
    Private email As String = "OvsmbxnqKPY="
    Private BankInstNo As String = "pIh7pcqpg4Q="
End Class
''' <summary>
''' Shares its identity and login fields with CDSLCompanyMaster, value for value, and adds branch
''' code, name and address fields.
''' </summary>
Public Class CDSLBranch
    Private ccsd As String = "8Y2n5hAdzrBEal05HONwaS0Mc="
    Private DpId As String = "4yfLTEUdkA4="
    Private BranchCode As String = "2owsmxR8EZg="
    Private BranchName As String = "wVH0Z/y8yC8="
    Private User As String = "KXbXwhBYf3M="
    Private LoginDt As String = "sO8zmfMU/1c="
    Private LoginTime As String = "sO8zmfMU/1c="
    ''' <summary>
    ''' All three address lines start with one shared value.
    ''' </summary>
    Private BranchAddr1 As String = "ThRXyDSOvLE="
    Private BranchAddr2 As String = "ThRXyDSOvLE="
    Private BranchAddr3 As String = "ThRXyDSOvLE="
    Private CIty As String = "4xaTWRMiwi4="
    ''' <summary>
    ''' Unlike City and State, Pincode here differs from the company master's value.
    ''' </summary>
    Private Pincode As String = "25ZYSjstSas="
    Private State As String = "HcpRii27A0Q="
    Private BankAccountNo As String = "KdZ3U3Qu14g="
End Class
Public Class CDSLFamily
    Private ccsd As String = "8Y2n5hAdzrBEal05HONwaS0Mc="
    Private DpId As String = "4yfLTEUdkA4="
    Private FamilyDPId As String = "dAxxmgXDReth2a65B1Ec+A=="
    Private FamilyName As String = "ThRXyDSOvLE="
    Private User As String = "KXbXwhBYf3M="
    Private LoginDt As String = "sO8zmfMU/1c="
    Private LoginTime As String = "sO8zmfMU/1c="
    Private Mode As String = "9AEzjxlopXQ="
    ''' <summary>
    ''' FamilyOffice starts with the same value as CorpOff in CDSLCompanyMaster and YourCourier in
    ''' CDSLCourierMaster.
    ''' </summary>
    Private FamilyOffice As String = "40BAoNpGPvg="
    ''' <summary>
    ''' These two fields start empty, unlike the rest of the class.
    ''' </summary>
    Private FamilyCode As String = ""
    Private FamilyStatus As String = ""
End Class
Public Class CDSLCourierMaster
    Private ccsd As String = "8Y2n5hAdzrBEal05HONwaS0Mc="
    Private DpId As String = "4yfLTEUdkA4="
    Private CourierId As String = "fHmDgxQMDHo="
    Private User As String = "KXbXwhBYf3M="
    Private LoginDt As String = "sO8zmfMU/1c="
    Private LoginTime As String = "sO8zmfMU/1c="
    Private Mode As String = "9AEzjxlopXQ="
    Private YourCourier As String = "40BAoNpGPvg="
    ''' <summary>
    ''' The three address lines share one value, and the remaining contact fields start empty.
    ''' </summary>
    Private CouAddr1 As String = "18lso56IwAk="
    Private CouAddr2 As String = "18lso56IwAk="
    Private CouAddr3 As String = "18lso56IwAk="
    Private CouCity As String = ""
    Private CouPincode As String = ""
    Private CouState As String = ""
    Private CouPhone As String = ""
    Private CouEmail As String = ""
End Class
''' <summary>
''' Holds ccsd and LoginDt with the values used elsewhere, plus FinYear and an empty AccountCode.
''' </summary>
Public Class CDSLGeneralAccount
    Private ccsd As String = "8Y2n5hAdzrBEal05HONwaS0Mc="
    Private LoginDt As String = "sO8zmfMU/1c="
    Private FinYear As String = "HK+e7o/rA1A="
    Private AccountCode As String = ""
End Class
''' <summary>
''' Shares only ccsd with the other classes; its other three fields are unique to it.
''' </summary>
Public Class CDSLAutomateEmail
    Private ccsd As String = "8Y2n5hAdzrBEal05HONwaS0Mc="
    Private EmailSubject As String = "pG+GLUroIaAF/QcDJYjTob/Cxp6ZQkayxs/eHTIxnHQ="
    Private EmailsAtCharges As String = "7BllIQJL7pkYFlWmfG2D6Q=="
    Private EmailContents As String = "Eh9zdWkaD2Gv8IXmRYnxKHViNO+QKLIk2Wk4F+gJv+eVq106jHbWQxhOnP8+wU+TTp0Vk3Ov+tYdcDl/t/PbPQ=="
End Class
