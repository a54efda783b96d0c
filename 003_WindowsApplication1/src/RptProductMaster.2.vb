' Enforces strict, explicit typing and declares RptProductMaster, with no members of its own here.
Option Strict On
Option Explicit On
Public Class RptProductMaster

End Class
