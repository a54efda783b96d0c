' Runs the same save and restore as CCMFormSerialise, but with a narrower type list that leaves
' out both grid types, so grid data is neither written nor restored. Serialise and DeSerialise
' shadow the base versions and fill the shared type list with this class's AddRequiredCtrlType.
' They then reuse the base walking and matching methods, which read that shared list.
Imports System
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTab
Imports System.Windows.Forms

Public Class DpChangeSerialise
   Inherits CCMFormSerialise

   ''' <summary>
   ''' Holds the base list without GridControl and CcmLDMasterGrid. Because moReqTypeCtrls is
   ''' Shared, this list also governs the base methods until the next AddRequiredCtrlType call
   ''' replaces it.
   ''' </summary>
   Public Shared Shadows Sub AddRequiredCtrlType()
       moReqTypeCtrls = New System.Collections.ArrayList
       moReqTypeCtrls.AddRange(New System.Type() {GetType(DevExpress.XtraEditors.TextEdit), _
                                                 GetType(DevExpress.XtraEditors.LookUpEdit), _
                                                 GetType(DevExpress.XtraEditors.DateEdit), _
                                                 GetType(DevExpress.XtraEditors.CheckEdit), _
                                                 GetType(DevExpress.XtraEditors.ComboBoxEdit), _
                                                 GetType(DevExpress.XtraEditors.SpinEdit), _
                                                 GetType(DevExpress.XtraEditors.CheckedComboBoxEdit), _
                                                 GetType(DevExpress.XtraEditors.PanelControl), _
                                                 GetType(System.Windows.Forms.GroupBox), _
                                                 GetType(DevExpress.XtraLayout.LayoutControl), _
                                                 GetType(DevExpress.XtraTab.XtraTabControl), _
                                                 GetType(DevExpress.XtraTab.XtraTabPage)})
   End Sub

   Public Shared Shadows Sub Serialise(ByVal ctrl As Object, _
                              ByVal pcSerialisePath As String, _
                              ByVal pcFileUID As String)
       FilePath = pcSerialisePath
       FileUid = pcFileUID
      
       If File.Exists(FilePath & FileUid & mcSerialiseFileName) Then
           File.Delete(FilePath & FileUid & mcSerialiseFileName)
       End If

       Dim xmltxtWriter As New XmlTextWriter(FilePath & FileUid & mcSerialiseFileName, System.Text.Encoding.Default)

       With xmltxtWriter
           .Formatting = Formatting.Indented
           .WriteStartDocument()
           .WriteStartElement("ChildControls")
           ' Called without a qualifier here, this resolves to the shadowing method in this class,
           ' so MoveThroughControls filters with the list that has no grids.
           AddRequiredCtrlType()
           MoveThroughControls(ctrl, xmltxtWriter)
           .WriteEndElement()
           .WriteEndDocument()
           .Flush()
           .Close()
       End With

   End Sub

   Public Shared Shadows Sub DeSerialise(ByVal ctrl As Object, _
                              ByVal pcSerialisePath As String, _
                              ByVal pcFileUID As String)
       FilePath = pcSerialisePath
       FileUid = pcFileUID

       If Not File.Exists(FilePath & FileUid & mcSerialiseFileName) Then Exit Sub

       Dim lxmldoc As New XmlDocument()
       Dim lXmlNd As XmlNode

       ' Restore uses the same list with no grids, so grid elements in a file written by the base
       ' class find no control and are skipped.
       AddRequiredCtrlType()
       lxmldoc.Load(FilePath & FileUid & mcSerialiseFileName)
       moCtrls = New List(Of Control)
       AddAllControls(ctrl)
       lXmlNd = lxmldoc.ChildNodes(1)
       MoveThroughNodes(ctrl, lXmlNd)

   End Sub


End Class
