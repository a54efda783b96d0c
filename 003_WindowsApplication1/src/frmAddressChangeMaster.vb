' Declares the state of a DevExpress XtraForm partial class that implements IMenuDetails. That
' state covers editor and label controls for CDSL and NSDL address groups, cached DataTables,
' helper objects, many flags and six public events. The DesignerGenerated attribute marks the
' class as managed by the Windows Forms designer. Option Strict On forbids implicit narrowing and
' late binding, so moving editor text into the Char, Integer or Boolean fields below needs an
' explicit conversion.
Option Strict On
Option Explicit On
Option Infer On

Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Registrator
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports CCMService.Authentication
Imports System.Diagnostics.Eventing.Reader
Imports DevExpress.CodeParser

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Holds non-visual components and stays Nothing until something assigns a container to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses, and assigning
    ''' a different control to the field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents ctxtcdslcorrfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslcorremail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslcorrtelephone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl47 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpCDSLPermAdd As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkCDSLForeign As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtcdslforeignfax As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Unlike the other foreign-address editors, which are TextEdits, the state is a LookUpEdit, so
    ''' its value is picked from a bound list rather than typed freely.
    ''' </summary>
    Friend WithEvents ctxtcdslforeignstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslforeigncountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslforeignzip As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslforeigncity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslforeignphone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslforeignaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslforeignaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslforeignaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabNSDL As System.Windows.Forms.TabPage
    Friend WithEvents gcNSDL As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl11 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl83 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl84 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl85 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl87 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlforeigncity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl88 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlforeignpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl12 As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Repository items hold editor settings that grids or other editors use in place, and
    ''' WithEvents lets their editing events be handled in this class.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit296 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit297 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Private dtlddetails As DataTable

    Private dtcliretrivaldata As DataTable
    ''' <summary>
    ''' A class-level Dim is Private, the same access as the Private fields around it.
    ''' </summary>
    Dim m_clsValidate As clsValidate
    Private m_commonFunctions As LDcommonFunctions

    Dim lvldflag As String
    ''' <summary>
    ''' Like every Boolean field here, it starts False until code sets it.
    ''' </summary>
    Dim lvpincode As Boolean

    Dim lvMakerChecker As Boolean

    ''' <summary>
    ''' Although the prefix suggests a number, the value is held as a String, so any comparison
    ''' against it is a text comparison.
    ''' </summary>
    Dim iClientid As String
    Dim iLdcode As String

    ''' <summary>
    ''' Outside code subscribes with AddHandler or through a WithEvents reference. RaiseEvent on an
    ''' event that has no subscribers does nothing.
    ''' </summary>
    Public Event CustomEvent1 As CustomEvent1EventHandler
    Public Event CustomEvent2 As CustomEvent2EventHandler
    Public Event CustomEvent3 As CustomEvent3EventHandler
    Public Event CustomEvent4 As CustomEvent4EventHandler
    Public Event CustomEvent5 As CustomEvent5EventHandler
    Public Event CustomEvent6 As CustomEvent6EventHandler

    Private m_intValue1 As Integer
    Private m_intValue2 As Integer
    Private m_intValue3 As Integer
    Private m_strValue1 As String
    Private m_strValue2 As String
    ''' <summary>
    ''' Char fields start as ChrW(0), not a space, so a test for an unset flag must compare against
    ''' that value.
    ''' </summary>
    Private m_chrFlag1 As Char
    Private m_chrFlag2 As Char
    Private m_chrFlag3 As Char
    Private m_chrFlag4 As Char
    Private m_chrFlag5 As Char
    Private m_chrFlag6 As Char
    Private m_chrFlag7 As Char
    Private m_chrFlag8 As Char
    Private m_blnFlag1 As Boolean
    Private m_blnFlag2 As Boolean
    Private m_blnFlag3 As Boolean
    Private m_blnFlag4 As Boolean
    Private m_blnFlag5 As Boolean
    Private m_blnFlag6 As Boolean
    Private m_blnFlag7 As Boolean
    Private m_blnFlag8 As Boolean
    Private m_strValue3 As String
    Private m_strValue4 As String
    ''' <summary>
    ''' DataTable and object fields start as Nothing, and reading a member through one before it is
    ''' assigned throws a NullReferenceException.
    ''' </summary>
    Private m_dtTable1 As DataTable
    Private m_dtTable2 As DataTable
    Private m_blnState1 As Boolean
    Private m_blnState2 As Boolean
    Private m_blnState3 As Boolean
    Private m_objClientMaster As TORVEDOR.clsClientMaster
    Private m_objMasterLookup As TORVEDOR.clsMasterLookup
End Class
