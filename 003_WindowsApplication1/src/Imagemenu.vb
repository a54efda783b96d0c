' Declares the menu items of a Windows Forms window that uses DevExpress bars, as fields of the
' designer-marked half of a partial class. The BarSubItem fields are drop-down items that hold
' links to other items, and the BarButtonItem fields are clickable commands. Every item is Friend
' WithEvents, so event handlers elsewhere in the class can bind to it with Handles clauses, and
' code in the same assembly can reach it. These lines only declare the fields, so each stays
' Nothing until something assigns it.
Imports System.ComponentModel
Imports CCMService
Imports CCMService.Common.ServiceModel
Imports CCMService.Common.Validation
Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Imagemenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as the IContainer interface, so any component container can be assigned; this part
    ''' declares the field without creating one.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' With WithEvents, assigning a new BarSubItem to this field detaches every Handles-bound
    ''' handler from the old object and attaches it to the new one.
    ''' </summary>
    Friend WithEvents Franking As DevExpress.XtraBars.BarSubItem
    ''' <summary>
    ''' A BarButtonItem raises ItemClick when the user picks it, so a method declared with Handles
    ''' mnuSendFranking.ItemClick is the way to respond to this command.
    ''' </summary>
    Friend WithEvents mnuSendFranking As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuReceiveFranking As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUnFranking As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Like the other BarSubItem fields, this one opens a list of linked items rather than running
    ''' a command itself.
    ''' </summary>
    Friend WithEvents mnuformtracker As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuFormtrackerfordispatch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuFormtrackerforreceipt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents menuMasterSpecific As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuUtiDoc As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnudocmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnudocproofmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuProduct As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuproductmast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnusubproduct As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulocation As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuNorbenoCity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoRegion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoState As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuuticitymast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutistatemaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuuticountrymaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuSource As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuidbisourcebank As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuidbisourcebankbranch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuidbisourcebranch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutibank As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutisubbrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutitaxsubstatus As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The button fields from here down to mnuKRADetails have no BarSubItem declared between them.
    ''' </summary>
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
    Friend WithEvents mnuNorbenoICMSDst As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNorbenoTeamLeaderAgent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuidbiagentcategory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnujrgschmmaster As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuClientFeesMidification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuKRADetails As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Starts another BarSubItem followed by its own run of buttons, the same pattern repeated for
    ''' mnucytevo and mnuldgeneralmasters below.
    ''' </summary>
    Friend WithEvents mnuldmasters As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnulddefaultfamilysetting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldBankModification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucytevo As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuJobBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuclscripbrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuConScripBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDelBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucarryBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuTurnoverBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuOptWriterBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuTerminalBrok As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuExtraChargeMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldgeneralmasters As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuldrefmast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldzonal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldregion As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldteamleader As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulddealer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuldfamily As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Last declared item. Any new menu item needs its own Friend WithEvents field like these
    ''' before a Handles clause can name it, because Handles only accepts WithEvents variables.
    ''' </summary>
    Friend WithEvents mnuldbankmaster As DevExpress.XtraBars.BarButtonItem
End Class
