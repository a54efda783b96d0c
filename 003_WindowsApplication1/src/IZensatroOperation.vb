''' <summary>
''' One handler per ZensatroOperation member, declared in the same order.
''' </summary>
Public Interface IZensatroOperation
    Sub frmAdd()
    Sub frmEdit()
    Sub frmDelete()
    Sub frmSave()
    Sub frmBrowse()
    Sub frmFind()
    Sub frmRefresh()
    Sub frmExcel()
    Sub frmExit()
End Interface
