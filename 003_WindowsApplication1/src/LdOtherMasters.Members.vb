' Members that the L&D other master screens use and no file of their built versions holds: the component
' container their designers fill and the AML screen's close flag, which only the versions left out declare,
' and the handler types of the events their field pieces declare (none carries arguments; nothing raises them).

Partial Public Class frmLDPrefixMast
    Private components As System.ComponentModel.IContainer
    Private Delegate Sub PrefixMasterHandler1()
    Private Delegate Sub PrefixMasterHandler2()
    Private Delegate Sub PrefixMasterHandler3()
    Private Delegate Sub PrefixMasterHandler4()
End Class

Partial Public Class frmLDRiskProfileMast
    Private components As System.ComponentModel.IContainer
    Private Delegate Sub FirstFormEventHandler()
    Private Delegate Sub SecondFormEventHandler()
    Private Delegate Sub ThirdFormEventHandler()
End Class

Partial Public Class FrmLDAMLMasterProfile
    Private mbValue As Boolean
End Class
