Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuScandoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuLdBranch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mIntroducer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnureason As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents verifyMaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSendFranking As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuReceiveFranking As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUnFranking As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUtiDoc As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuProduct As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnulocation As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuSource As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuagent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuEmployee As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoProfile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoDSA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoDST As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoAgent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoDealer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoTeamleaderdst As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoFranchisee As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutioccupation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuexptokra5 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuNorbenoCity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoICMSDst As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoTeamLeaderAgent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoState As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BarButtonItem39 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents mnecommbrmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoRegion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnudocmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btndocumentproofmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuproductmast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnusubproduct As DevExpress.XtraBars.BarButtonItem
End Class
