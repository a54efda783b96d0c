Partial Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Repoletxtpoaemailid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Repoletxtpoacommon As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Repoletxtpoaaadhar As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERPAN As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERMAPIN As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERPANFLAG As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlHOLDERISDCode As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlHOLDERMOBILE As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDEREMAIL As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERFATHERHUSBAND As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERNOOFAUTHSIGN As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERAUTHORIZATION As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERCORRFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERPERMFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERSMS As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERSAMEASPERM As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERSAMEASCORR As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERADD1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERADD2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERADD3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERCITY As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERPIN As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERDOB As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolensdlHOLDERNAMECHGRSN As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlHOLDEREMAILFAMILY As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERMOBILEFAMILY As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERSANNUALRPT As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERAADHARUIDAI As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERNMGUAR1STHLD As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDEROTHEREMAIL As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDEERREASONFORUID As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlNOMCORRFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlNOMPERMFLAG As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlnomname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

End Class
