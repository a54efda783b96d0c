Partial Class frmExpincome
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents RepositoryItemCheckEdit547 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit542 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit538 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit534 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit530 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit526 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit522 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit518 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit514 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit510 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit506 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit502 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit498 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit494 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit490 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit486 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit483 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit478 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit474 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit470 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit466 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit462 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit458 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit454 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit450 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit447 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit443 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit438 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit434 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit430 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit426 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit422 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit418 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit414 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit410 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit406 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit402 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit398 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit395 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit390 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit386 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit382 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit378 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit374 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit370 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit366 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit362 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit358 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit354 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit350 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit344 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit342 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit336 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit334 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit330 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit326 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit322 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit319 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit314 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Friend WithEvents RepositoryItemCheckEdit310 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class
