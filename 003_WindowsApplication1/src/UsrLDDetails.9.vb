' Fills seven DevExpress lookup editors with market segment codes from the VWBC_MKT_SGM_DATA view,
' each the first time its window handle is created. The three lefutures handlers query the FUTURES
' and IRD segments, and the four leoptions handlers query the OPTIONS segment. Each handler builds
' the SELECT text and, when GlobalVar.GTraceLogFlg is 1, tags it, logs it and encrypts it. It then
' runs the query through RdocDetails.RgRetDtTableMgrent using connection values held in GlobalVar,
' and binds the returned table's DefaultView with one column serving as both display and value.
' Errors go to GlobalVar.SendErrorToText instead of being raised.
Imports CLTLDCCM.CLTZensaTro
Imports DevExpress.Spreadsheet
Imports DevExpress.Data.Browsing.Design
Imports DevExpress.XtraReports.UI.PivotGrid
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.Utils.Menu
Imports System.Data.OracleClient
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraPrinting
Imports CCMService.Common
Imports ChilkatDotNet4

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads on HandleCreated rather than in the constructor, so the database is queried only when
    ''' the editor actually gets a window, not when the control is built.
    ''' </summary>
    Private Sub lefutures2per_HandleCreated(sender As Object, e As EventArgs) Handles lefutures2per.HandleCreated
        Dim mSqlT As String = String.Empty
        Dim rowaffct As String = String.Empty
        Try
            With lefutures2per

                ' HandleCreated fires again whenever the handle is recreated. This guard stops a
                ' second query and stops the same column being added to Columns a second time. If
                ' an earlier attempt failed before DataSource was set, the guard lets the next
                ' handle creation retry.
                If .Properties.DataSource Is Nothing Then
                    mSqlT = mSqlT + " SELECT MDQ_MKT_SGM_ID_CD"
                    ' Selects only the code column. ORDER BY 1 sorts on that first selected
                    ' column, so the popup lists codes in ascending order. The futures3per and
                    ' futures4per handlers use the same text, so change all three together.
                    mSqlT = mSqlT + " FROM   VWBC_MKT_SGM_DATA WHERE NATNL_ID IN (16,17) AND MKT_SGM_DESC IN ('FUTURES','IRD') ORDER BY 1"
                    ' The order matters. The random tag is appended first, so the logged text and
                    ' the executed text carry the same tag. Logging happens before encryption, so
                    ' the log holds readable SQL. Encryption comes last, so the tag is inside the
                    ' encrypted text.
                    If GlobalVar.GTraceLogFlg = 1 Then
                        GlobalVar.GTraceLogRndNum = Rnd()
                        mSqlT = mSqlT + " /* " + GlobalVar.GTraceLogRndNum
                        Logger.WriteLog(LogCategory.QUERY, "/* " + mSqlT)
                        mSqlT = CCMService.Common.CommonCryptoEngine.EncryptSql(mSqlT, "EZCSQL")
                    End If

                    ' The same trace flag is passed on, so the callee receives encrypted text
                    ' exactly when the flag is 1 and plain SQL otherwise. If the call returns no
                    ' table, reading DefaultView throws, and the Catch below handles it.
                    .Properties.DataSource = RdocDetails.RgRetDtTableMgrent(mSqlT, GlobalVar.Gkeyempriv, GlobalVar.GkgrpConStr, GlobalVar.GkEnggrp(0), rowaffct, GlobalVar.GTraceLogFlg).DefaultView
                    ' Width 10 with a caption equal to the field name. As the only column, it
                    ' makes the popup a single-column list of codes.
                    .Properties.Columns.Add(New LookUpColumnInfo("MDQ_MKT_SGM_ID_CD", 10, "MDQ_MKT_SGM_ID_CD"))

                    ' Display and value use the same field, so EditValue holds the segment code
                    ' itself, and the text shown in the box is that same code.
                    .Properties.DisplayMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ValueMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ShowPopupShadow = False
                    ' With AutoComplete, typed characters are completed to the first matching code
                    ' in the sorted list.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ' Reporting here instead of rethrowing keeps a failed lookup from breaking the form's
            ' creation. The editor then simply has no list, or a partial setup, depending on which
            ' step failed.
            GlobalVar.SendErrorToText(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same setup as lefutures2per for another editor. The query, column and display settings must
    ''' stay identical if the three futures editors are meant to offer the same choices.
    ''' </summary>
    Private Sub lefutures3per_HandleCreated(sender As Object, e As EventArgs) Handles lefutures3per.HandleCreated
        Dim mSqlT As String = String.Empty
        Dim rowaffct As String = String.Empty
        Try
            With lefutures3per

                If .Properties.DataSource Is Nothing Then
                    mSqlT = mSqlT + " SELECT MDQ_MKT_SGM_ID_CD"
                    mSqlT = mSqlT + " FROM   VWBC_MKT_SGM_DATA WHERE NATNL_ID IN (16,17) AND MKT_SGM_DESC IN ('FUTURES','IRD') ORDER BY 1"
                    If GlobalVar.GTraceLogFlg = 1 Then
                        GlobalVar.GTraceLogRndNum = Rnd()
                        mSqlT = mSqlT + " /* " + GlobalVar.GTraceLogRndNum
                        Logger.WriteLog(LogCategory.QUERY, "/* " + mSqlT)
                        mSqlT = CCMService.Common.CommonCryptoEngine.EncryptSql(mSqlT, "EZCSQL")
                    End If

                    .Properties.DataSource = RdocDetails.RgRetDtTableMgrent(mSqlT, GlobalVar.Gkeyempriv, GlobalVar.GkgrpConStr, GlobalVar.GkEnggrp(0), rowaffct, GlobalVar.GTraceLogFlg).DefaultView
                    Dim addColInx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("MDQ_MKT_SGM_ID_CD", 10, "MDQ_MKT_SGM_ID_CD"))

                    .Properties.DisplayMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ValueMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ' Errors are reported, not raised, as in the other handlers.
            GlobalVar.SendErrorToText(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Third futures editor, with the same segment filter and settings as lefutures2per and
    ''' lefutures3per.
    ''' </summary>
    Private Sub lefutures4per_HandleCreated(sender As Object, e As EventArgs) Handles lefutures4per.HandleCreated
        Dim mSqlT As String = String.Empty
        Dim rowaffct As String = String.Empty
        Try
            With lefutures4per

                If .Properties.DataSource Is Nothing Then
                    mSqlT = mSqlT + " SELECT MDQ_MKT_SGM_ID_CD"
                    mSqlT = mSqlT + " FROM   VWBC_MKT_SGM_DATA WHERE NATNL_ID IN (16,17) AND MKT_SGM_DESC IN ('FUTURES','IRD') ORDER BY 1"
                    If GlobalVar.GTraceLogFlg = 1 Then
                        GlobalVar.GTraceLogRndNum = Rnd()
                        mSqlT = mSqlT + " /* " + GlobalVar.GTraceLogRndNum
                        Logger.WriteLog(LogCategory.QUERY, "/* " + mSqlT)
                        mSqlT = CCMService.Common.CommonCryptoEngine.EncryptSql(mSqlT, "EZCSQL")
                    End If

                    ' Same data call as the other handlers. Only the first GkEnggrp element is
                    ' used.
                    .Properties.DataSource = RdocDetails.RgRetDtTableMgrent(mSqlT, GlobalVar.Gkeyempriv, GlobalVar.GkgrpConStr, GlobalVar.GkEnggrp(0), rowaffct, GlobalVar.GTraceLogFlg).DefaultView
                    Dim addColInx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("MDQ_MKT_SGM_ID_CD", 10, "MDQ_MKT_SGM_ID_CD"))

                    .Properties.DisplayMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ValueMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            GlobalVar.SendErrorToText(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Differs from the futures handlers in two ways. The WHERE clause keeps only the OPTIONS
    ''' segment, and the text editor is disabled.
    ''' </summary>
    Private Sub leoptions1per_HandleCreated(sender As Object, e As EventArgs) Handles leoptions1per.HandleCreated
        Dim mSqlT As String = String.Empty
        Dim rowaffct As String = String.Empty
        Try
            With leoptions1per

                If .Properties.DataSource Is Nothing Then
                    mSqlT = mSqlT + " SELECT MDQ_MKT_SGM_ID_CD"
                    ' OPTIONS only, so these editors never list the FUTURES or IRD codes offered
                    ' by the lefutures editors.
                    mSqlT = mSqlT + " FROM   VWBC_MKT_SGM_DATA WHERE NATNL_ID IN (16,17) AND MKT_SGM_DESC IN ('OPTIONS') ORDER BY 1"
                    If GlobalVar.GTraceLogFlg = 1 Then
                        GlobalVar.GTraceLogRndNum = Rnd()
                        mSqlT = mSqlT + " /* " + GlobalVar.GTraceLogRndNum
                        Logger.WriteLog(LogCategory.QUERY, "/* " + mSqlT)
                        mSqlT = CCMService.Common.CommonCryptoEngine.EncryptSql(mSqlT, "EZCSQL")
                    End If

                    .Properties.DataSource = RdocDetails.RgRetDtTableMgrent(mSqlT, GlobalVar.Gkeyempriv, GlobalVar.GkgrpConStr, GlobalVar.GkEnggrp(0), rowaffct, GlobalVar.GTraceLogFlg).DefaultView
                    Dim addColInx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("MDQ_MKT_SGM_ID_CD", 10, "MDQ_MKT_SGM_ID_CD"))

                    .Properties.DisplayMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ValueMember = "MDQ_MKT_SGM_ID_CD"
                    ' DisableTextEditor means the user can only pick a code from the popup and
                    ' cannot type free text. The futures editors leave typing enabled.
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With


        Catch ex As Exception
            GlobalVar.SendErrorToText(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Second options editor, configured exactly like leoptions1per.
    ''' </summary>
    Private Sub leoptions2per_HandleCreated(sender As Object, e As EventArgs) Handles leoptions2per.HandleCreated
        Dim mSqlT As String = String.Empty
        Dim rowaffct As String = String.Empty
        Try
            With leoptions2per

                If .Properties.DataSource Is Nothing Then
                    mSqlT = mSqlT + " SELECT MDQ_MKT_SGM_ID_CD"
                    mSqlT = mSqlT + " FROM   VWBC_MKT_SGM_DATA WHERE NATNL_ID IN (16,17) AND MKT_SGM_DESC IN ('OPTIONS') ORDER BY 1"
                    If GlobalVar.GTraceLogFlg = 1 Then
                        GlobalVar.GTraceLogRndNum = Rnd()
                        mSqlT = mSqlT + " /* " + GlobalVar.GTraceLogRndNum
                        Logger.WriteLog(LogCategory.QUERY, "/* " + mSqlT)
                        mSqlT = CCMService.Common.CommonCryptoEngine.EncryptSql(mSqlT, "EZCSQL")
                    End If

                    ' The DataView is bound directly, so the editor reflects the table returned by
                    ' this one call; nothing here re-queries it later.
                    .Properties.DataSource = RdocDetails.RgRetDtTableMgrent(mSqlT, GlobalVar.Gkeyempriv, GlobalVar.GkgrpConStr, GlobalVar.GkEnggrp(0), rowaffct, GlobalVar.GTraceLogFlg).DefaultView
                    Dim addColInx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("MDQ_MKT_SGM_ID_CD", 10, "MDQ_MKT_SGM_ID_CD"))

                    .Properties.DisplayMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ValueMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With

        Catch ex As Exception
            GlobalVar.SendErrorToText(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Third options editor, with the same query and settings as the other leoptions handlers.
    ''' </summary>
    Private Sub leoptions3per_HandleCreated(sender As Object, e As EventArgs) Handles leoptions3per.HandleCreated
        Dim mSqlT As String = String.Empty
        Dim rowaffct As String = String.Empty
        Try
            With leoptions3per

                If .Properties.DataSource Is Nothing Then
                    mSqlT = mSqlT + " SELECT MDQ_MKT_SGM_ID_CD"
                    mSqlT = mSqlT + " FROM   VWBC_MKT_SGM_DATA WHERE NATNL_ID IN (16,17) AND MKT_SGM_DESC IN ('OPTIONS') ORDER BY 1"
                    If GlobalVar.GTraceLogFlg = 1 Then
                        GlobalVar.GTraceLogRndNum = Rnd()
                        mSqlT = mSqlT + " /* " + GlobalVar.GTraceLogRndNum
                        Logger.WriteLog(LogCategory.QUERY, "/* " + mSqlT)
                        mSqlT = CCMService.Common.CommonCryptoEngine.EncryptSql(mSqlT, "EZCSQL")
                    End If

                    ' When the trace flag is 0, mSqlT reaches this call as plain SQL with no tag
                    ' or log entry.
                    .Properties.DataSource = RdocDetails.RgRetDtTableMgrent(mSqlT, GlobalVar.Gkeyempriv, GlobalVar.GkgrpConStr, GlobalVar.GkEnggrp(0), rowaffct, GlobalVar.GTraceLogFlg).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("MDQ_MKT_SGM_ID_CD", 10, "MDQ_MKT_SGM_ID_CD"))

                    .Properties.DisplayMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ValueMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            GlobalVar.SendErrorToText(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fourth options editor. It keeps the same guard, so it queries at most once per successful
    ''' load.
    ''' </summary>
    Private Sub leoptions4per_HandleCreated(sender As Object, e As EventArgs) Handles leoptions4per.HandleCreated
        Dim mSqlT As String = String.Empty
        Dim rowaffct As String = String.Empty
        Try
            With leoptions4per

                If .Properties.DataSource Is Nothing Then
                    mSqlT = mSqlT + " SELECT MDQ_MKT_SGM_ID_CD"
                    mSqlT = mSqlT + " FROM   VWBC_MKT_SGM_DATA WHERE NATNL_ID IN (16,17) AND MKT_SGM_DESC IN ('OPTIONS') ORDER BY 1"
                    If GlobalVar.GTraceLogFlg = 1 Then
                        GlobalVar.GTraceLogRndNum = Rnd()
                        mSqlT = mSqlT + " /* " + GlobalVar.GTraceLogRndNum
                        Logger.WriteLog(LogCategory.QUERY, "/* " + mSqlT)
                        mSqlT = CCMService.Common.CommonCryptoEngine.EncryptSql(mSqlT, "EZCSQL")
                    End If

                    ' Connection string, key and group values all come from GlobalVar, so this
                    ' editor loads against whatever those hold when its handle is first created.
                    .Properties.DataSource = RdocDetails.RgRetDtTableMgrent(mSqlT, GlobalVar.Gkeyempriv, GlobalVar.GkgrpConStr, GlobalVar.GkEnggrp(0), rowaffct, GlobalVar.GTraceLogFlg).DefaultView
                    Dim addColInx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("MDQ_MKT_SGM_ID_CD", 10, "MDQ_MKT_SGM_ID_CD"))

                    .Properties.DisplayMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.ValueMember = "MDQ_MKT_SGM_ID_CD"
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With

        Catch ex As Exception
            ' The error is reported rather than rethrown. Whether a later retry happens depends on
            ' the DataSource guard above: it retries only if DataSource was never assigned.
            GlobalVar.SendErrorToText(ex, Nothing)
        End Try
    End Sub

End Class
