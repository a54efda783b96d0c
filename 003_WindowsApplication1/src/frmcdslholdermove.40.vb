' Validates key presses in the CDSL holder grid editors, offers an F2 search for the holder
' reason, and loads the other holders of the current client into the details grid. A character
' rejected by the validator is dropped. In the reason editor, F2 opens the common search dialog
' and copies back the first field of the result. ShowCDSLOtherHolderdt chooses its source table
' from mbmodifyrecord and filters on ccomclno. It fetches rows through commonGateway and binds
' them, then calls setCDSLGrids, and configures the holder repository editors only when a data
' source is bound.
Option Compare Text

Imports CCMSConfiguration.Configuration
Imports CCMSAudit
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.ServiceModel
Imports CCMSPrintLib
Imports CCMSConfiguration
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports LdSchil.TransactAll
Imports DevExpress.XtraGrid

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Account number for the holder move; the reason search reads the copy held by
    ''' gofrmcdslholdermove and does nothing while that copy is empty.
    ''' </summary>
    Friend gcaccountnumber As String


    ''' <summary>
    ''' One handler serves every listed holder editor, so each editor's own mask decides which
    ''' characters it accepts.
    ''' </summary>
    Private Sub repolecdslholderfname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles _
            repolecdslholderPanVerCode.KeyPress, repolecdslholderaicode.KeyPress, repolecdslholdertitle.KeyPress, repolecdslholdersuffix.KeyPress, _
            repolecdslholderitcircle.KeyPress, repolecdslholderfname.KeyPress, repolecdslholdermname.KeyPress, repolecdslholderlname.KeyPress, _
            repolecdslholderlfahusname.KeyPress, repolecdslholderadd1.KeyPress, repolecdslholderadd2.KeyPress, repolecdslholderadd3.KeyPress, _
            repolecdslholderPin.KeyPress, repolecdslholderCity.KeyPress, repolecdslholderPan.KeyPress, repolecdslholderEmail.KeyPress, _
            repolecdslholderISD.KeyPress, repolecdslholderPhone.KeyPress, repolecdslholderUID.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            ' Properties.Mask is read late-bound from sender, so every handled sender must expose
            ' Properties. C_Loose is appended to the mask before validation.
            Dim isValid = objValidate.Validate(CType(sender, Control), CType(e.KeyChar, Object), _
                                             sender.Properties.Mask & C_Loose, "CDSL", False)
            If isValid = True Then
            Else
                ' Setting KeyChar to Chr(0) makes the editor ignore the key. If validation throws,
                ' the empty Catch leaves the key unchanged.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub repolecdslholderreason_KeyDown(sender As Object, e As KeyEventArgs) _
            Handles repolecdslholderreason.KeyDown
        ' The dialog is created before the Try so that Finally disposes it on every path,
        ' including the early Exit Sub.
        Dim lofrmComsrc As New frmCommonSearch
        Try

            If gofrmcdslholdermove.gcaccountnumber = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then
                ' gcactsearch tells the search form which list to show. It is cleared after the
                ' dialog closes so that later searches do not inherit it.
                gcactsearch = CDSLMASTERDATA.DP_DpTransReASONFlagDesc
                lofrmComsrc.ShowDialog(Me)
                gcactsearch = ""
                If lofrmComsrc.pcSearchRetString <> "" Then
                    ' The search result holds delimited fields. For example, "R01", the delimiter
                    ' and then a description gives "R01" as the editor text.
                    Dim laString() As String = Split(lofrmComsrc.pcSearchRetString, gccommonsearchdelstr)

                    sender.Text = laString(0).ToString

                End If

            End If
        Catch ex As Exception
            handleException(ex, Nothing)
        Finally
            lofrmComsrc.Dispose()
        End Try

    End Sub
    Public Sub ShowCDSLOtherHolderdt()
        Dim cmdstr As String
        Dim idx As Integer = 0
        Dim dtb As DataTable
        Dim commonfunc As New LDcommonFunctions
        Dim lcErrMessage As String = ""
        Try
            cmdstr = ""
            cmdstr = String.Empty
            ' Without a modification in progress the rows come from digicdslholdersdet, otherwise
            ' from digiacmoddet. Both queries select the same aliased columns. Apostrophes in
            ' ccomclno are doubled so it stays inside the quoted literal.
            If Not mbmodifyrecord Then
                cmdstr = cmdstr & " SELECT a.ordno ,"
                cmdstr = cmdstr & " a.holdno ,"
                cmdstr = cmdstr & " TRIM(a.holdtitle) AS CDSLTITLE,"
                cmdstr = cmdstr & " TRIM(a.holdfname)AS CDSLFNAME,"
                cmdstr = cmdstr & " TRIM(a.holdmname) AS cdslmname,"
                cmdstr = cmdstr & " TRIM(a.holdlname) AS cdsllname FROM digicdslholdersdet a"
                cmdstr = cmdstr & " WHERE a.ccomclno='" & Replace(ccomclno, "'", "''") & "'"
            Else
                cmdstr = cmdstr & " SELECT a.ordno ,"
                cmdstr = cmdstr & " a.holdno ,"
                cmdstr = cmdstr & " TRIM(a.holdtitle) AS CDSLTITLE,"
                cmdstr = cmdstr & " TRIM(a.holdfname)AS CDSLFNAME,"
                cmdstr = cmdstr & " TRIM(a.holdmname) AS cdslmname,"
                cmdstr = cmdstr & " TRIM(a.holdlname) AS cdsllname FROM digiacmoddet a"
                cmdstr = cmdstr & " WHERE a.ccomclno='" & Replace(ccomclno, "'", "''") & "'"
            End If

            ' In reversal mode a reversalflag condition built from a random value is appended. The
            ' statement is then logged and encrypted before it goes to the gateway.
            If gcReversalMode = 1.0 Then
                gcRandVal = Rnd()
                cmdstr = cmdstr & " AND (a.reversalflag is null or a.reversalflag<>'" & gcRandVal
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Error, "cmdstr" & cmdstr)
                cmdstr = CCMService.Common.CommonCryptoEngine.EncryptSql(cmdstr, "<SQL_ENCRYPTION_KEY>")

            End If
            dtb = commonGateway.ShowdtonGrid(cmdstr, ConnStr, LogFileName, gccanceldpid(0), lcErrMessage, gcReversalMode)
            If Not dtb Is Nothing Then
                ' A table with rows is bound read-only through its DefaultView, and an empty table
                ' clears the grid. If nothing is returned, the grid keeps its previous source.
                If Not dtb.Rows.Count <= 0 Then

                    loUsrCDSLDetails.grconcdslholderdt.DataSource = dtb.DefaultView
                    loUsrCDSLDetails.grvwcdslholderdt.OptionsBehavior.Editable = False
                Else
                    loUsrCDSLDetails.grconcdslholderdt.DataSource = Nothing

                End If
            End If
            If Not dtb Is Nothing Then dtb.Dispose()
            ' setCDSLGrids runs whether or not rows were found, but the repository editors below
            ' are set up only when the grid has a data source.
            Call setCDSLGrids("ShowCDSLOtherHolderdt")
            If Not loUsrCDSLDetails.grconcdslholderdt.DataSource Is Nothing Then
                showcdslrepository("repolecdslholderpan")
                showcdslrepository("repolecdslholdertitle")
                showcdslrepository("repolecdslholderfname")
                showcdslrepository("repolecdslholdermname")
                showcdslrepository("repolecdslholderlname")
                showcdslrepository("repolecdslholderlfahusname")
                showcdslrepository("repolecdslholderadd1")
                showcdslrepository("repolecdslholderadd2")
                showcdslrepository("repolecdslholderadd3")

                showcdslrepository("repolecdslholderPin")
                showcdslrepository("repolecdslholderCity")
                showcdslrepository("repolecdslholderPhone")
                showcdslrepository("repolecdslholderISD")
                showcdslrepository("repolecdslholderEmail")

                showcdslrepository("repolecdslholderaicode")
                showcdslrepository("repolecdslholderitcircle")
                showcdslrepository("repolecdslholderUID")
                showcdslrepository("repolecdslholdersuffix")
                showcdslrepository("repolecdslholderPanVerCode")
                showcdslrepository("repolecdslholderreason")
                showcdslrepository("repolecdslholdercinum")
                showcdslrepository("repolecdslholdermobile")
                showcdslrepository("repolecdslholderdob")
                showcdslrepository("repolecdslholdergender")


            End If
        Catch ex As Exception
            handleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each of these delegate types takes no arguments and returns nothing, so any parameterless
    ''' Sub of this form matches it.
    ''' </summary>
    Private Delegate Sub LoadDataDelegate()
    Private Delegate Sub RefreshGridDelegate()
    Private Delegate Sub ShowDetailsDelegate()
    Private Delegate Sub ClearControlsDelegate()
    Private Delegate Sub EnableControlsDelegate()
    Private Delegate Sub DisableControlsDelegate()
    Private Delegate Sub SetFocusDelegate()

End Class
