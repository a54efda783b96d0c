' Writes a control tree to an XML file and reads it back, using shared state inherited from
' CCMFormSerialise. Serialise replaces the file with a Form root around what MoveThroughControls
' writes. DeSerialise loads the file, when it exists, and passes its root element to
' MoveThroughNodes. Both first set the shared FilePath and FileUid and rebuild the type list, so
' each call overwrites the state the previous call left.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.DXErrorProvider
Public Class DpChangeSerialise

    Inherits CCMFormSerialise

    Public Shared Sub AddRequiredCtrlType()
        ' A new list is built on each call, so repeated calls never add duplicate types.
        moReqTypeCtrls = New ArrayList()
        moReqTypeCtrls.AddRange(New Object() { _
                GetType(TextEdit), GetType(LookUpEdit), _
                GetType(DateEdit), GetType(CheckEdit), _
                GetType(ComboBoxEdit), _
                GetType(SpinEdit), GetType(CheckedComboBoxEdit), GetType(PanelControl), GetType(GroupBox), GetType(LayoutControl), _
                GetType(XtraTabControl), GetType(XtraTabPage)})
    End Sub

    Public Shared Sub Serialise(ctrl As Object, pcSerialisePath As String, pcFileUID As String)


        FilePath = pcSerialisePath
        FileUid = pcFileUID


        ' The path is plain concatenation, so pcSerialisePath needs its trailing separator: "cfg\"
        ' and "F1" give "cfg\F1.xml".
        If (File.Exists(FilePath & FileUid & ".xml")) Then
            File.Delete(FilePath & FileUid & ".xml")
        End If

        Dim xtw As New XmlTextWriter(FilePath & FileUid & ".xml", Encoding.Default)
        xtw.Formatting = System.Xml.Formatting.Indented

        xtw.WriteStartDocument()
        xtw.WriteStartElement("Form")

        AddRequiredCtrlType()
        MoveThroughControls(ctrl, xtw)

        xtw.WriteEndElement()
        xtw.WriteEndDocument()
        xtw.Flush()
        xtw.Close()

    End Sub

    Public Shared Sub DeSerialise(ctrl As Object, pcSerialisePath As String, pcFileUID As String)

        FilePath = pcSerialisePath
        FileUid = pcFileUID


        ' A missing file leaves the controls untouched.
        If (Not File.Exists(FilePath & FileUid & ".xml")) Then
            Exit Sub
        End If

        Dim xmldoc As New XmlDocument
        AddRequiredCtrlType()
        xmldoc.Load(FilePath & FileUid & ".xml")

        moCtrls = New List(Of Control)
        Dim oNode As XmlNode
        AddAllControls(ctrl)
        ' ChildNodes(0) is the declaration written by WriteStartDocument, and index 1 is the Form
        ' element.
        oNode = xmldoc.ChildNodes(1)
        MoveThroughNodes(ctrl, oNode)

    End Sub



End Class
