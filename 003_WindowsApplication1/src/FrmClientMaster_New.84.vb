' Builds empty, schema-only tables for the client-master grids and binds them, so the grids on the
' LD details, multi-firm, CDSL, NSDL and general-info panels of loFrmCltMstr start with their
' columns and no rows. Each block of Setemptygridforrecover writes a SELECT filtered by a constant
' comparison such as 1=2 or 1<>1 (TOP 0 in one UNION), or by a fixed DPClientId of 1. It salts,
' logs and encrypts the query when the encryption flag is set, fetches a DataTable through
' clsFilter.fnGetQueryData and assigns that table's DefaultView to one grid. All blocks share the
' locals lstrsql, lstrerr and loDt, and each encrypted query overwrites the global gstrSqlSalt.
' Wherever a grid view's columns or behaviour are adjusted, that happens after the grid's
' DataSource is set. Option Compare Text makes string comparisons in this file, such as the
' gblstrTransMode test near the end, case-insensitive.
Option Compare Text

Imports CDSLDPAPI
Imports CDSLDP.Common
Imports CDSLDP.Model
Imports CDSLDP.Business.ServiceContracts
Imports CDSLDP.CommonUI
Imports CDSLDP.CommonUI.UIUtilities
Imports CDSLDP.Business.ServiceHelper
Imports CDSLDP.Business.DAL
Imports System.Runtime.InteropServices
Imports System.Linq
Imports CLSFilter
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.videoform
Imports System.Drawing
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports CDSLDP.CommonUI.CDSLButtons
Imports System.Net.Mail
Imports System.Linq.Expressions
Imports IBM.Data.Informix
Imports System.Security
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.PowerPacks
Imports CCMService.Common
Imports CCMService.Impl
Imports System.ServiceModel
Imports System.Text.Json
Imports CCMService.Entity.DTO
Imports CCMService.Entity
Imports DevExpress.XtraCharts
Imports DevExpress.Printing.Core
Imports CCMService.Entity.Helper
Imports CCMService.Authentication
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils.Serializing
Imports System.DirectoryServices
Imports XPT.Typed
Imports CCMService.Common.Model
Imports Renci.SshNet
Imports System.Net.Mime.MediaTypeNames

Partial Public Class FrmClientMaster_New

#Region "New Set Empty Grid For Recover"

    ''' <summary>
    ''' Takes no arguments and returns nothing; it works only through global settings and the grid
    ''' controls reached from loFrmCltMstr. Every block repeats the same steps: build the query
    ''' text, optionally salt, log and encrypt it, fetch, bind, then release the table. A new grid
    ''' can be added by copying one block and changing the query and the target grid. No block
    ''' filters by the client currently shown, so after this runs the grids hold only the returned
    ''' column layouts, plus any rows the three DPCLientId = 1 queries find.
    ''' </summary>
    Public Sub Setemptygridforrecover()

        ' Query text for the current block; each later block resets it to String.Empty before
        ' appending, and this first block builds on the initial empty value.
        Dim lstrsql As String = ""
        ' Error-text argument shared by every fnGetQueryData call in the method; the same variable
        ' is reused for every block.
        Dim lstrerr As String = ""

        'Con Income
        lstrsql = lstrsql & " SELECT distinct c.*, c.SNO FSNO,'' as 'DPNAccountNo',"
        ' EXCHANGE, SubBrokerCode and SubBrokerName are selected a second time under FS_Values_*
        ' aliases, so the income grid gets those extra field names on top of every ConIncEx column
        ' from c.*.
        lstrsql = lstrsql & " c.EXCHANGE FS_Values_name, c.EXCHANGE FS_Values_Value ,c.SubBrokerCode FS_Values_Status,c.SubBrokerName FS_Values_MobileNo "
        ' 1=2 is false for every row, so only the column schema of ConIncEx is requested.
        lstrsql = lstrsql & " from ConIncEx c where 1=2"
        ' gstrEncryptSql is a string converted with CDbl, so it must hold a numeric value or the
        ' conversion throws; when it equals 1 the query is salted, logged and encrypted, otherwise
        ' the plain text is sent. The flag is also passed on to fnGetQueryData alongside the
        ' query.
        If CDbl(gstrEncryptSql) = 1 Then
            ' Rnd returns a Single in the range [0, 1); its string form is stored in the global
            ' gstrSqlSalt, replacing whatever salt an earlier block or caller left there.
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            ' The log entry is written before encryption, so the status log records the readable,
            ' salted query text.
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            ' EncryptSql replaces lstrsql with its encrypted form, and that encrypted text is what
            ' the fetch below receives.
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        ' The fetch uses the ConClientDB connection and the first entry of gstrServerDetails;
        ' gbFetchWithNoLock and gstrEncryptSql are passed through unchanged from the globals.
        Dim loDt As DataTable = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The grid is bound to the table's DefaultView, so it holds its own reference to the view
        ' of the returned columns.
        loFrmCltMstr.loUsrLDDetails.grConldincome.DataSource = loDt.DefaultView
        ' Dispose and the Nothing assignment release only this method's local reference; loDt is
        ' assigned again by the next block.
        loDt.Dispose()
        loDt = Nothing

        'ConEx RS
        lstrsql = String.Empty
        ' Exchange related settings come from ConExRS: sub-broker code and name, the pro-client
        ' flag, bank, brand name and account, and the exposure and amount fields.
        lstrsql = lstrsql & " SELECT EXCHANGE, ExchSubBrokerCode, ExchSubBrokerName, "
        lstrsql = lstrsql & " REFIsProClient, REFBank, REFBankBrandNm, REFBankAcct, "
        lstrsql = lstrsql & " REFExposure, REFOBCtm, REFAmount, "
        ' A quoted name in the select list is a string literal rather than a table column, so this
        ' adds a constant value beside the ConExRS columns.
        lstrsql = lstrsql & " 'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.ConExRS"
        lstrsql = lstrsql & " c"
        ' The constant 1 = 2 test keeps the result to the column layout only.
        lstrsql = lstrsql & " WHERE 1 = 2"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        ' Same fetch arguments as the first block; only the query text differs.
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Bound to the exchange related settings grid on the LD details panel.
        loFrmCltMstr.loUsrLDDetails.grconexchangerelatedsettings.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'Con ExBase
        lstrsql = String.Empty
        ' The exchange base grid takes segment, base sub-broker code and name, start date, Aadhaar
        ' linking flag and base client ID from ConExBaseBroker.
        lstrsql = lstrsql & " SELECT EXCHANGE, ExchSegment, BaseSubBrokerCode,"
        lstrsql = lstrsql & " BaseSubBrokerName,BaseStartDate,BaseAadharLinking,BaseClientID,"
        lstrsql = lstrsql & " 'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.ConExBaseBroker WHERE 1=2"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        ' The layout is fetched with the same connection and server entry as the other blocks.
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Bound to the exchange base grid of the LD details panel.
        loFrmCltMstr.loUsrLDDetails.grConldexchbase.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'Con segment info
        lstrsql = String.Empty
        ' SNO is exposed as FSNO, the alias the Con grids use for their serial-number field; it is
        ' hidden from the user further down.
        lstrsql = lstrsql & " SELECT c.SNO FSNO"
        lstrsql = lstrsql & ",c.Exchange,c.Segment,c.ProductGroup,c.DpClientId,c.BrokerClientId"
        lstrsql = lstrsql & ",c.'DPNAccountNo'"
        ' The constant 1=2 filter again returns the column layout only.
        lstrsql = lstrsql & " FROM dbo.ConSegInd c WHERE 1=2"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Binding comes first so that the named columns below can be found in the view.
        loFrmCltMstr.loUsrLDDetails.grconldsegmentinformation.DataSource = loDt.DefaultView
        ' The Columns lookups by name need Status, FSNO, Exchange and Remark to exist in
        ' grVwldsegmentinformation at this point. Status and Exchange stay visible but cannot be
        ' edited; FSNO and Remark are hidden.
        loFrmCltMstr.loUsrLDDetails.grVwldsegmentinformation.Columns("Status").OptionsColumn.AllowEdit = False
        loFrmCltMstr.loUsrLDDetails.grVwldsegmentinformation.Columns("FSNO").Visible = False
        loFrmCltMstr.loUsrLDDetails.grVwldsegmentinformation.Columns("Exchange").OptionsColumn.AllowEdit = False
        loFrmCltMstr.loUsrLDDetails.grVwldsegmentinformation.Columns("Remark").Visible = False
        loDt.Dispose()
        loDt = Nothing

        'con product info
        lstrsql = String.Empty
        ' c.* plus c.SNO again as FSNO gives the product grid every ConProInfo column and a second
        ' copy of SNO under the shared FSNO name.
        lstrsql = lstrsql & " SELECT c.*,c.SNO FSNO  "
        lstrsql = lstrsql & ",c.'DPNAccountNo'"
        ' 1<> 1 is the same constant false test as 1=2, written another way.
        lstrsql = lstrsql & " FROM dbo.ConProInfo c WHERE 1<> 1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The product information grid on the LD details panel gets this layout.
        loFrmCltMstr.loUsrLDDetails.grconldproductinformation.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'con commodity det
        lstrsql = String.Empty
        ' The commodity grid takes every ConLdComdty column with the same FSNO copy of SNO as the
        ' product block.
        lstrsql = lstrsql & " SELECT c.*,c.SNO FSNO  ,c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.ConLdComdty c WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The commodity details grid on the LD details panel gets this layout.
        loFrmCltMstr.loUsrLDDetails.grconldcommoditydet.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'con Report Details
        lstrsql = String.Empty
        ' The report details grid takes every ConRepDet column with the FSNO copy of SNO.
        lstrsql = lstrsql & " SELECT c.*,c.SNO FSNO ,c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.ConRepDet c WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Bound to the report details grid on the LD details panel.
        loFrmCltMstr.loUsrLDDetails.grconldreportdetails.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'con Jobbing Brokerage
        lstrsql = String.Empty
        ' Jobbing brokerage rates: PART1 has equity, future and option columns, PART2 only equity,
        ' keyed by exchange, segment and product.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.PART1JobbingBrkEquity,c.PART1JobbingBrkFuture,c.PART1JobbingBrkOption,c.PART2JobbingBrkEquity"
        lstrsql = lstrsql & ",c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.ConJobBrkg c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The jobbing brokerage grid on the LD details panel gets this layout.
        loFrmCltMstr.loUsrLDDetails.grconldjobbingbrokerage.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'con Delivery Brokerage
        lstrsql = String.Empty
        ' Delivery brokerage has PART1 and PART2 columns for each of equity, future and option,
        ' six rate columns in all.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.PART1DelBrkEquity, c.PART1DelBrkFuture,c.PART1DelBrkOption,c.PART2DelBrkEquity,c.PART2DelBrkFuture,c.PART2DelBrkOption"
        lstrsql = lstrsql & ",c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.ConDelBrkg c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The delivery brokerage grid on the LD details panel gets this layout.
        loFrmCltMstr.loUsrLDDetails.grconlddeliverybrokerage.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'con other Brokerage
        lstrsql = String.Empty
        ' Other brokerage carries the paying and receiving sub-broker codes and names, and is
        ' bound to the grid named grconldextrabrokerage.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.PaySubBrokerCode,c.PaySubBrokerName,c.RecSubBrokerCode,c.RecSubBrokerName"
        lstrsql = lstrsql & ",c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.ConOthBrkg c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The target grid's name differs from the ConOthBrkg table name, so take care when
        ' matching blocks to grids.
        loFrmCltMstr.loUsrLDDetails.grconldextrabrokerage.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'con turnover Brokerage
        lstrsql = String.Empty
        ' Turnover brokerage has PART1 and PART2 columns for each of equity, future and option,
        ' the same shape as the delivery block.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.PART1TurnOverbrkEquity, c.PART1TurnOverbrkFuture,c.PART1TurnOverbrkOption"
        lstrsql = lstrsql & ",c.PART2TurnOverbrkEquity, c.PART2TurnOverbrkFuture,c.PART2TurnOverbrkOption,c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.ConTurnbrkg c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The turnover brokerage grid on the LD details panel gets this layout.
        loFrmCltMstr.loUsrLDDetails.grconldturnoverbrokerage.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'con CarryForward Brokerage
        lstrsql = String.Empty
        ' Carry-forward brokerage adds FamilyID, CMBPClientID and PegBuySell to its three equity,
        ' future and option rates.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.CarryBroKerageEquity,c.CarryBroKerageFuture,c.CarryBroKerageOption"
        lstrsql = lstrsql & ",c.'DPNAccountNo',c.FamilyID,c.CMBPClientID,c.PegBuySell"
        lstrsql = lstrsql & " FROM dbo.ConCarForward c WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' This is the last of the twelve Con grids on the LD details panel.
        loFrmCltMstr.loUsrLDDetails.grconldcarryforwardbrokerage.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        ' Called once all twelve Con grids of loUsrLDDetails have data sources and before any
        ' multi-firm grid is bound. It is called again at the end of the method, after the
        ' remaining grids.
        fginitializeheriderforgridcontrol("")

        'multi exch relation
        lstrsql = String.Empty
        ' The column list is the same as the ConExRS block but read from MulExRS. It adds FSNO and
        ' exchNotApplicable under the header N/A--, so the multi-firm panel mirrors the
        ' single-firm layout with two extra fields.
        lstrsql = lstrsql & " SELECT EXCHANGE, ExchSubBrokerCode, ExchSubBrokerName, "
        lstrsql = lstrsql & " REFIsProClient, REFBank, REFBankBrandNm, REFBankAcct, "
        lstrsql = lstrsql & " REFExposure, REFOBCtm, REFAmount, "
        lstrsql = lstrsql & " 'DPNAccountNo'"
        lstrsql = lstrsql & ",mrs.SNO FSNO,exchNotApplicable as [N/A--]"
        lstrsql = lstrsql & " FROM dbo.MulExRS"
        lstrsql = lstrsql & " mrs"
        lstrsql = lstrsql & " WHERE 1 = 2"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' From here the targets are grids on the multi-firm panel, loUsrMultiFirm, rather than the
        ' LD details panel.
        loFrmCltMstr.loUsrMultiFirm.grConMFExchRelatedsett.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'multi exch base
        lstrsql = String.Empty
        ' Same base-broker columns as the ConExBaseBroker block, each qualified with the mrs
        ' alias.
        lstrsql = lstrsql & " SELECT mrs.EXCHANGE, mrs.ExchSegment, mrs.BaseSubBrokerCode,"
        lstrsql = lstrsql & " mrs.BaseSubBrokerName, mrs.BaseStartDate,mrs.BaseAadharLinking,mrs.BaseClientID,"
        lstrsql = lstrsql & " mrs.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.MulExBaseBroker mrs WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The multi-firm exchange base grid gets this layout.
        loFrmCltMstr.loUsrMultiFirm.grConMFExchbase.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'multi segment info
        lstrsql = String.Empty
        ' Unlike the Con segment block, this takes every MulSegInd column with c.* after FSNO, and
        ' no column settings follow the binding.
        lstrsql = lstrsql & " SELECT c.SNO FSNO"
        lstrsql = lstrsql & ",c.*,c.'DPNAccountNo' FROM MulSegInd c WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The multi-firm segment grid gets this layout.
        loFrmCltMstr.loUsrMultiFirm.grConMFSegment.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'multi product info
        lstrsql = String.Empty
        ' Every MulProInfo column, with SNO also exposed as FSNO, matching the Con product block.
        lstrsql = lstrsql & " SELECT mrs.SNO FSNO,mrs.*"
        lstrsql = lstrsql & ",mrs.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.MulProInfo mrs WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrMultiFirm.grConMFProduct.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'multi Jobbing Brkg
        lstrsql = String.Empty
        ' The jobbing, delivery, other and turnover blocks from here on read the multi-firm tables
        ' with the same column lists as their Con blocks above.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.PART1JobbingBrkEquity,c.PART1JobbingBrkFuture,c.PART1JobbingBrkOption,c.PART2JobbingBrkEquity"
        lstrsql = lstrsql & ",c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.MulJobBrkg c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Multi-firm jobbing grid.
        loFrmCltMstr.loUsrMultiFirm.grConMFJobbing.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'multi del brkg
        lstrsql = String.Empty
        ' Delivery columns are identical to the ConDelBrkg block.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.PART1DelBrkEquity, c.PART1DelBrkFuture,c.PART1DelBrkOption,c.PART2DelBrkEquity,c.PART2DelBrkFuture,c.PART2DelBrkOption"
        lstrsql = lstrsql & ",c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.MulDelBrkg c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Multi-firm delivery grid.
        loFrmCltMstr.loUsrMultiFirm.grConMFDelivery.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'multi extra
        lstrsql = String.Empty
        ' Paying and receiving sub-broker columns, as in the ConOthBrkg block.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.PaySubBrokerCode,c.PaySubBrokerName,c.RecSubBrokerCode,c.RecSubBrokerName"
        lstrsql = lstrsql & ",c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.MulothBrk c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Multi-firm extra brokerage grid.
        loFrmCltMstr.loUsrMultiFirm.grConMFExtra.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'multi turnover brkg
        lstrsql = String.Empty
        ' Turnover columns are identical to the ConTurnbrkg block.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product, c.PART1TurnOverbrkEquity, c.PART1TurnOverbrkFuture,c.PART1TurnOverbrkOption"
        lstrsql = lstrsql & ",c.PART2TurnOverbrkEquity, c.PART2TurnOverbrkFuture,c.PART2TurnOverbrkOption,c.'DPNAccountNo'"
        lstrsql = lstrsql & " FROM dbo.MulTurnOverTbrk c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Multi-firm turnover grid.
        loFrmCltMstr.loUsrMultiFirm.grConMFTurn.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'multi carry forward brkg
        lstrsql = String.Empty
        ' Same fields as the ConCarForward block, in a different order, with PegBuySell left
        ' unqualified.
        lstrsql = lstrsql & " SELECT c.SNO FSNO,c.'exchange',c.segment,c.product"
        lstrsql = lstrsql & ",c.'DPNAccountNo', c.CarryBroKerageEquity, c.CarryBroKerageFuture,c.CarryBroKerageOption ,c.FamilyID,c.CMBPClientID,PegBuySell"
        lstrsql = lstrsql & " FROM dbo.MulCarForward c WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' Multi-firm carry-forward grid.
        loFrmCltMstr.loUsrMultiFirm.grConMFCarry.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'con firm
        lstrsql = String.Empty
        ' SELECT * returns ConFirmname's full column set, in table order, for the firm details
        ' grid.
        lstrsql = lstrsql & " SELECT * from ConFirmname WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrLDDetails.grConFirmname.DataSource = loDt.DefaultView
        ' Editable False makes the whole firm-details view read-only, regardless of any per-column
        ' setting.
        loFrmCltMstr.loUsrLDDetails.grVwfirmdetails.OptionsBehavior.Editable = False
        loDt.Dispose()
        loDt = Nothing

        'Multi firm
        lstrsql = String.Empty
        ' SELECT * also fixes the column order of MULFirm, which matters for the index-based
        ' column setup below.
        lstrsql = lstrsql & " SELECT * from MULFirm WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrMultiFirm.grConMultifirmDetails.DataSource = loDt.DefaultView
        ' Columns(0) is whichever column MULFirm lists first; its cells are edited through the
        ' MultiFirmNameList repository editor, so reordering the table's columns would move that
        ' editor to a different field.
        loFrmCltMstr.loUsrMultiFirm.grVwMultifirmDetails.Columns(0).ColumnEdit = MultiFirmNameList
        ' Unlike the read-only firm-details view, the multi-firm view and its first column are
        ' left editable.
        loFrmCltMstr.loUsrMultiFirm.grVwMultifirmDetails.OptionsBehavior.Editable = True
        loFrmCltMstr.loUsrMultiFirm.grVwMultifirmDetails.Columns(0).OptionsColumn.AllowEdit = True
        loDt.Dispose()
        loDt = Nothing

        'cdsl SMS option
        lstrsql = String.Empty
        ' The CDSL SMS options grid on the CDSL panel gets ConCDSLSmsOptions' full column set.
        lstrsql = lstrsql & " SELECT * from ConCDSLSmsOptions WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrCDSLDetails.grconcdslsmsoptions.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'cdsl sharing info
        lstrsql = String.Empty
        ' This filters on DPCLientId = 1 rather than a constant false test, so any
        ' ConCDSLSharingInfo rows whose DPClientId is 1 are loaded into the grid.
        lstrsql = lstrsql & " SELECT * from ConCDSLSharingInfo where DPCLientId= 1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrCDSLDetails.grConcdslsharinginfo.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'cdsl segment wise info
        lstrsql = String.Empty
        ' Segment-wise UCC details for the CDSL panel; 1 <> 1 returns the columns only.
        lstrsql = lstrsql & " SELECT * from ConUCCSegInfo WHERE 1 <> 1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrCDSLDetails.grconUCCDetails.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'cdsl ind bank grid
        lstrsql = String.Empty
        ' The individual bank segment breakup grid on the CDSL panel gets Conindbanksegmentinfo's
        ' columns.
        lstrsql = lstrsql & " SELECT * from Conindbanksegmentinfo WHERE 1 <> 1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrCDSLDetails.grConcdslindivbrkup.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'cdsl fees grid
        lstrsql = String.Empty
        ' The CDSL fees grid gets every ConCDSLFeesDetails column.
        lstrsql = lstrsql & " SELECT * from ConCDSLFeesDetails WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrCDSLDetails.grConcdslfeesdetails.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'cdsl master poa
        lstrsql = String.Empty
        ' The query is built over three appends but still ends with the DPCLientId = 1 filter, so
        ' matching ConCDSLMasterPOA rows are loaded too.
        lstrsql = lstrsql & " SELECT *"
        lstrsql = lstrsql & " from ConCDSLMasterPOA"
        lstrsql = lstrsql & " where DPCLientId= 1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrCDSLDetails.grConcdslmasterpoa.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'cdsl boas grid
        lstrsql = String.Empty
        ' Like the sharing-info and master POA blocks, this loads any ConCDSLBOASNames rows with
        ' DPClientId 1 instead of only the layout.
        lstrsql = lstrsql & " SELECT * from ConCDSLBOASNames where DPCLientId= 1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrCDSLDetails.grConcdslboasnames.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'nsdl sms option
        lstrsql = String.Empty
        ' From here the NSDL panel grids are filled, starting with SMS details.
        lstrsql = lstrsql & " SELECT * from conNsdlSmsDetails WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrNSDLDetails.grconnsdlsmsdetails.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'nsdl fees grid
        lstrsql = String.Empty
        ' The NSDL fees grid gets every ConNsdlFeesDetails column.
        lstrsql = lstrsql & " SELECT * from ConNsdlFeesDetails WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrNSDLDetails.grconnsdlfeesdetails.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'nsdl PoA Det
        lstrsql = String.Empty
        ' The POA columns get quoted display aliases such as 'POA Details' and 'Added in CDSL',
        ' and these aliases become the field names the grid sees.
        lstrsql = lstrsql & " SELECT POASLNO,ShortName,POADDetails as 'POA Details',POAStatus as 'POA Status',"
        lstrsql = lstrsql & " poarevoked as 'POA Revoked',IsAddedInCDSL AS 'Added in CDSL',POANotes as 'POA Notes' From ConNsdlPoADet"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrNSDLDetails.grConnsdlpoadet.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'nsdl CoParcener
        lstrsql = String.Empty
        ' The co-parcener grid has three title and name pairs and three POA detail and status
        ' pairs per row.
        lstrsql = lstrsql & " SELECT SLNO,ShortName,DPID,CoParcClientID,Title1,Name1,Title2,Name2,Title3,Name3,POA1Det"
        lstrsql = lstrsql & ",POA1Status ,POA2Det ,POA2Status ,POA3Det ,POA3Status "
        lstrsql = lstrsql & "   FROM NsdlCOParcener c"
        lstrsql = lstrsql & " WHERE 1<>1"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrNSDLDetails.grconnsdlcoparcener.DataSource = loDt.DefaultView
        ' When gblstrTransMode is empty, the three POA detail columns and the first two POA status
        ' columns are hidden, while POA3Status stays visible.
        If gblstrTransMode = "" Then
            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("POA1Det").Visible = False
            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("POA1Status").Visible = False
            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("POA2Det").Visible = False
            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("POA2Status").Visible = False
            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("POA3Det").Visible = False
        End If
        loDt.Dispose()
        loDt = Nothing

        'con constatus Grid
        lstrsql = String.Empty
        ' Both halves of the UNION return no rows, the first through 1= 2 and the second through
        ' TOP 0. The two SELECTs need matching column counts and compatible types, and the first
        ' SELECT's aliases Status and Code name the result columns.
        lstrsql = lstrsql & " Select  ConStatus as 'Status',Concode as 'Code',userID,entryDateTime from ConLdStatus where 1= 2  "
        lstrsql = lstrsql & " union select top 0 conldstatus,concode,userId,EntryDateTime from ConApprovalLDStatus"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The status grid on the LD details panel gets this layout.
        loFrmCltMstr.loUsrLDDetails.grConldnristatus.DataSource = loDt.DefaultView
        loDt.Dispose()
        loDt = Nothing

        'CDSL Bank grid
        lstrsql = String.Empty
        ' The dividend bank grid takes account number, verification flag, brand name and
        ' default-account flag from ConCDSLDivBankdetails.
        lstrsql = lstrsql & " SELECT BankAcct, IsAcctVerified, BankBrandNm, IsDefaultAccount"
        lstrsql = lstrsql & " FROM ConCDSLDivBankdetails"
        lstrsql = lstrsql & " WHERE 1 = 2"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' The CDSL dividend bank details grid gets this layout.
        loFrmCltMstr.loUsrCDSLDetails.grConcdsldividendbankdetails.DataSource = loDt.DefaultView
        loDt.Dispose()

        'CDSL Nri Det grid
        lstrsql = String.Empty
        ' The CDSL multiple EFF/NRI grid gets SNO and the broking indicator with its date.
        lstrsql = lstrsql & " SELECT SNO, OkForECMTFBrokingInd, OkForECMTFBrokingDt"
        lstrsql = lstrsql & " FROM ConCDSLMultipleEFFOrNRI WHERE 1 = 2"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        loFrmCltMstr.loUsrCDSLDetails.grConcdslmultiplereffornri.DataSource = loDt.DefaultView
        loDt.Dispose()

        'gen info dummy grid
        lstrsql = String.Empty
        ' GenInfoDummyVal supplies FSNO, FamilyId and PanNo for the dummy grid on the general-info
        ' panel.
        lstrsql = lstrsql & " SELECT SNO FSNO, FamilyId, PanNo"
        lstrsql = lstrsql & " FROM GenInfoDummyVal WHERE 1=2"
        If CDbl(gstrEncryptSql) = 1 Then
            gstrSqlSalt = CStr(Rnd())
            lstrsql = lstrsql & "" & gstrSqlSalt
            Logger.WriteLog(LogCategory.Status, "" & lstrsql)
            lstrsql = CommonCryptoEngine.EncryptSql(lstrsql, "")
        End If
        loDt = clsFilter.fnGetQueryData(lstrsql, ConClientDB, gbFetchWithNoLock, gstrServerDetails(0), lstrerr, gstrEncryptSql)
        ' This is the last grid bound by the method.
        loFrmCltMstr.loUsrGenInfo.grConDummy.DataSource = loDt.DefaultView
        ' This second call of fginitializeheriderforgridcontrol comes after every grid in this
        ' method has its data source, including those bound after the first call.
        fginitializeheriderforgridcontrol("")
        loDt.Dispose()
        loDt = Nothing

    End Sub

#End Region

End Class
