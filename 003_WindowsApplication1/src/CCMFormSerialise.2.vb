' Saves the values of a form's editor controls to an XML file and later writes them back into the
' same form. Serialise walks the control tree through MoveThroughControls, Serialise_Controls and
' SerialiseControl, writing one nested Control element for each control of a listed type, and the
' rows of each grid go to a separate XML file per grid view. DeSerialise first flattens the form
' into moCtrls through AddAllControls and FindAllControls. MoveThroughNodes then matches each
' saved element to a control by name and type, and AssignValueToCtrl sets that control's value.
' All state lives in Shared fields, so one save or restore must finish before another starts, and
' Option Compare Text makes the = and Select Case string tests below ignore case.
Option Compare Text
Imports System
Imports System.IO
Imports System.IO.Compression
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTab
Imports System.Windows.Forms

'   Base Class to Serialiseand DeSerialise the Form controls values.
Public Class CCMFormSerialise
#Region "CLASS DECLARE"
    ''' <summary>
    ''' Every file name is built as FilePath &amp; FileUid &amp; name, so with a path of D:\Data and
    ''' a uid of U1 the main file is D:\Data\Temp\U1Serialise.xml.
    ''' </summary>
    Public Const mcSerialiseFileName As String = "Serialise.xml"
    ''' <summary>
    ''' Holds the exact control types that are handled; Contains compares Type objects, so a
    ''' subclass of a listed type is skipped unless it is listed itself. AddRequiredCtrlType refills
    ''' it at the start of each save and restore.
    ''' </summary>
    Public Shared moReqTypeCtrls As ArrayList
    ''' <summary>
    ''' Holds the Name and Type attributes of the XML element that MoveThroughNodes is matching,
    ''' overwritten for each element.
    ''' </summary>
    Public Shared mCtrlName As String = String.Empty
    Public Shared mCtrlType = Nothing
    ''' <summary>
    ''' Holds a flat list of the form's controls, filled during DeSerialise and searched by
    ''' MoveThroughNodes for every saved element.
    ''' </summary>
    Public Shared moCtrls As List(Of Control)
    Public Shared mcFilePath As String = String.Empty
    Public Shared mcFileUid As String = String.Empty
#End Region

#Region "AUTIMATED PROPERTY"
    Public Shared Property FilePath() As String
        Get
            ' The getter creates the Temp subfolder on every read, so each caller gets a folder
            ' that exists, with a trailing backslash; the setter stores only the base folder.
            Dim ldir As New System.IO.DirectoryInfo(mcFilePath & "\Temp")
            If Not ldir.Exists Then
                ldir.Create()
            End If

            Return mcFilePath & "\Temp\"
        End Get
        Set(ByVal value As String)
            mcFilePath = value
        End Set
    End Property

    Public Shared Property FileUid() As String
        Get
            Return mcFileUid
        End Get
        Set(ByVal value As String)
            mcFileUid = value
        End Set
    End Property
#End Region

   ''' <summary>
   ''' This list decides which controls are saved, descended into and restored. Serialise and
   ''' DeSerialise both call it before walking the controls, so editing it changes both sides.
   ''' </summary>
   Public Shared Sub AddRequiredCtrlType()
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
                                                  GetType(DevExpress.XtraGrid.GridControl), _
                                                  GetType(DevExpress.XtraTab.XtraTabControl), _
                                                  GetType(DevExpress.XtraTab.XtraTabPage), _
                                                  GetType(CcmLDMasterGrid)})
    End Sub

    Public Shared Sub Serialise(ByVal ctrl As Object, _
                                ByVal pcSerialisePath As String, _
                                ByVal pcFileUID As String)
        FilePath = pcSerialisePath
        FileUid = pcFileUID

        ' The old file is removed first so the writer starts from an empty file.
        If File.Exists(FilePath & FileUid & mcSerialiseFileName) Then
            File.Delete(FilePath & FileUid & mcSerialiseFileName)
        End If

        ' Encoding.Default is the system ANSI code page; the declaration written by
        ' WriteStartDocument names that encoding, so XmlDocument.Load reads the file back the same
        ' way.
        Dim xmltxtWriter As New XmlTextWriter(FilePath & FileUid & mcSerialiseFileName, System.Text.Encoding.Default)

        Try
        With xmltxtWriter
            .Formatting = Formatting.Indented
            .WriteStartDocument()
            .WriteStartElement("ChildControls")
            ' This must run before MoveThroughControls, which filters children against
            ' moReqTypeCtrls.
            AddRequiredCtrlType()
            MoveThroughControls(ctrl, xmltxtWriter)
            .WriteEndElement()
            .WriteEndDocument()
            .Flush()
        End With
        Finally
            ' Close runs even when writing throws, which releases the file handle.
            xmltxtWriter.Close()
        End Try
       
    End Sub

    ''' <summary>
    ''' Visits only the direct children; deeper levels are reached when SerialiseControl calls back
    ''' here for container types.
    ''' </summary>
    Public Shared Sub MoveThroughControls(ByVal ctrl As Object, ByVal xmltxtWriter As XmlTextWriter)
        For Each lchildCtrl As Object In DirectCast(ctrl, Control).Controls
            Serialise_Controls(lchildCtrl, xmltxtWriter)
        Next
    End Sub

    ''' <summary>
    ''' A control whose exact type is not listed is dropped, together with everything under it.
    ''' </summary>
    Private Shared Sub Serialise_Controls(ByVal ctrl As Object, ByVal xmltxtWriter As XmlTextWriter)
        If Not moReqTypeCtrls.Contains(ctrl.GetType) Then Exit Sub
        With xmltxtWriter
            .WriteStartElement("Control")
            .WriteAttributeString("Type", DirectCast(ctrl, Control).GetType.ToString)
            .WriteAttributeString("Name", DirectCast(ctrl, Control).Name)
            ' A Boolean is passed where a String is expected and is written as True or False.
            .WriteAttributeString("Visible", DirectCast(ctrl, Control).Visible)
            ' Value elements and, for containers, child Control elements are nested inside this
            ' element before it closes, so the XML mirrors the nesting of the form.
            SerialiseControl(ctrl, xmltxtWriter)
            .WriteEndElement()
        End With
    End Sub

    ''' <summary>
    ''' Writes the rows bound to one grid to FilePath &amp; FileUid &amp; view name &amp; .xml.
    ''' </summary>
    Private Shared Sub SerialiseGridControl(ByVal pGridCtrl As DevExpress.XtraGrid.GridControl)
        ' Serialise Grid Control Data

        Dim lData As DataTable
       
        ' The file is deleted before the empty checks, so a null or empty data source leaves no
        ' file. The main XML still holds the path, and restore skips the grid when File.Exists
        ' fails.
        If File.Exists(FilePath & FileUid & pGridCtrl.MainView.Name & ".xml") Then
            File.Delete(FilePath & FileUid & pGridCtrl.MainView.Name & ".xml")
        End If

        If pGridCtrl.DataSource Is Nothing Then Exit Sub

        ' GetType.Equals is an exact match, so a LinqDataView passes both empty checks and is
        ' saved even when it has no rows.
        If (pGridCtrl.DataSource).GetType.Equals(GetType(DataTable)) Then
            If DirectCast(pGridCtrl.DataSource, DataTable).Rows.Count = 0 Then Exit Sub
        ElseIf (pGridCtrl.DataSource).GetType.Equals(GetType(DataView)) Then
            If DirectCast(pGridCtrl.DataSource, DataView).ToTable.Rows.Count = 0 Then Exit Sub
        End If
        ' Create Table name
        lData = New DataTable
        ' Copy keeps the source table's name, so this view name is replaced by it below.
        lData.TableName = pGridCtrl.MainView.Name
        ' Get Grid data as Data Table
        If (pGridCtrl.DataSource).GetType.Equals(GetType(DataTable)) Then
            lData = DirectCast(pGridCtrl.DataSource, DataTable).Copy
        ElseIf (pGridCtrl.DataSource).GetType.Equals(GetType(DataView)) _
          Or (pGridCtrl.DataSource).GetType.FullName.Equals("System.Data.LinqDataView") Then
            ' DirectCast accepts a LinqDataView because it derives from DataView. ToTable returns
            ' a detached table, and Copy makes one more.
            lData = DirectCast(pGridCtrl.DataSource, DataView).ToTable.Copy
        Else
            ' Any other source, such as a list, saves nothing.
            lData.Dispose()
            Exit Sub
        End If

        ' Add created table to Dataset
        Dim lds As New DataSet
        ' The rows are written with their schema, so DeSerialise_GridControl can rebuild the
        ' columns and their types with ReadXml alone.
        lds.Tables.Add(lData)
        ' Write data to XML
        lds.Tables(0).WriteXml(FilePath & FileUid & pGridCtrl.MainView.Name & ".xml", XmlWriteMode.WriteSchema, True)
        ' Dispose datatable
        lData.Dispose()
        lds.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the value elements for one control, using the element names that AssignValueToCtrl
    ''' reads back for the same type.
    ''' </summary>
    Private Shared Sub SerialiseControl(ByVal ctrl As Object, ByVal xmltxtWriter As XmlTextWriter)

        Dim lcGridDataPath As String

        If Not moReqTypeCtrls.Contains(ctrl.GetType) Then Exit Sub
        Select Case ctrl.GetType.FullName
            Case GetType(DevExpress.XtraEditors.TextEdit).FullName
                ' The text is trimmed on save, so leading and trailing spaces are lost on restore.
                xmltxtWriter.WriteElementString("Text", DirectCast(ctrl, DevExpress.XtraEditors.TextEdit).Text.Trim)
            Case GetType(DevExpress.XtraEditors.LookUpEdit).FullName
                xmltxtWriter.WriteElementString("Text", DirectCast(ctrl, DevExpress.XtraEditors.LookUpEdit).Text)
                ' A DBNull EditValue is not written; on restore, EditValue is then left as the
                ' Text assignment set it.
                If Not IsDBNull(DirectCast(ctrl, DevExpress.XtraEditors.LookUpEdit).EditValue) Then
                    xmltxtWriter.WriteElementString("EditValue", DirectCast(ctrl, DevExpress.XtraEditors.LookUpEdit).EditValue)
                End If
            Case GetType(DevExpress.XtraEditors.DateEdit).FullName
                ' Values passed as Object are turned into strings at run time, so dates use the
                ' current culture's format and are converted back by the same rules.
                xmltxtWriter.WriteElementString("EditValue", DirectCast(ctrl, DevExpress.XtraEditors.DateEdit).EditValue)
            Case GetType(DevExpress.XtraEditors.CheckEdit).FullName
                xmltxtWriter.WriteElementString("Checked", DirectCast(ctrl, DevExpress.XtraEditors.CheckEdit).Checked)
            Case GetType(DevExpress.XtraEditors.SpinEdit).FullName
                xmltxtWriter.WriteElementString("Value", DirectCast(ctrl, DevExpress.XtraEditors.SpinEdit).Value)
            Case GetType(DevExpress.XtraEditors.ComboBoxEdit).FullName
                xmltxtWriter.WriteElementString("SelectedIndex", DirectCast(ctrl, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex)
                xmltxtWriter.WriteElementString("Text", DirectCast(ctrl, DevExpress.XtraEditors.ComboBoxEdit).Text)
            Case GetType(DevExpress.XtraEditors.CheckedComboBoxEdit).FullName
                xmltxtWriter.WriteElementString("EditValue", DirectCast(ctrl, DevExpress.XtraEditors.CheckedComboBoxEdit).EditValue)
            Case GetType(DevExpress.XtraGrid.GridControl).FullName, GetType(CcmLDMasterGrid).FullName
                ' The stored path is absolute, so restore reads this file even when a different
                ' folder is passed to DeSerialise.
                lcGridDataPath = DirectCast(ctrl, DevExpress.XtraGrid.GridControl).MainView.Name
                xmltxtWriter.WriteElementString("GridViewName", lcGridDataPath)
                xmltxtWriter.WriteElementString("GridDataPath", FilePath & FileUid & lcGridDataPath & ".xml")
                SerialiseGridControl(DirectCast(ctrl, DevExpress.XtraGrid.GridControl))
            Case GetType(DevExpress.XtraLayout.LayoutControl).FullName, _
                 GetType(DevExpress.XtraEditors.PanelControl).FullName, _
                 GetType(System.Windows.Forms.GroupBox).FullName, _
                 GetType(DevExpress.XtraTab.XtraTabControl).FullName, _
                GetType(DevExpress.XtraTab.XtraTabPage).FullName
                ' A container with no children still gets its own element, but nothing is nested
                ' inside it.
                If Not DirectCast(ctrl, Control).HasChildren Then Exit Sub
                MoveThroughControls(ctrl, xmltxtWriter)
            Case Else
                ' Do Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Restores the values that Serialise saved for the same path and uid, and returns quietly when
    ''' no file exists.
    ''' </summary>
    Public Shared Sub DeSerialise(ByVal ctrl As Object, _
                                  ByVal pcSerialisePath As String, _
                                  ByVal pcFileUID As String)
        FilePath = pcSerialisePath
        FileUid = pcFileUID

        If Not File.Exists(FilePath & FileUid & mcSerialiseFileName) Then Exit Sub

        Dim lxmldoc As New XmlDocument()
        Dim lXmlNd As XmlNode

        ' The type list must be in place before AddAllControls filters the form.
        AddRequiredCtrlType()
        lxmldoc.Load(FilePath & FileUid & mcSerialiseFileName)
        moCtrls = New List(Of Control)
        AddAllControls(ctrl)
        ' Index 0 is the XML declaration, so index 1 is the ChildControls root element.
        lXmlNd = lxmldoc.ChildNodes(1)
        MoveThroughNodes(ctrl, lXmlNd)

    End Sub

    ''' <summary>
    ''' Starts from the direct children of ctrl, so ctrl itself is never matched.
    ''' </summary>
    Public Shared Sub AddAllControls(ByVal ctrl As Object)
        For Each lchildCtrl As Object In DirectCast(ctrl, Control).Controls
            FindAllControls(lchildCtrl)
        Next
    End Sub

    ''' <summary>
    ''' Recurses into an element's children only after its control is found, so if a container is
    ''' gone or renamed, the controls saved inside it are not restored. The search covers the whole
    ''' flat list, so ctrl is only passed along and names are matched across the whole form.
    ''' </summary>
    Public Shared Sub MoveThroughNodes(ByVal ctrl As Object, ByVal pNode As XmlNode)

        Dim lctrl As Control = Nothing
        Dim lincVal As Integer
        Const Val As Integer = 10

        ' Parse through XML nodes
        For Each lnode As XmlNode In pNode.ChildNodes
            ' Value elements such as Text carry no Name attribute, so only Control elements get
            ' past this line.
            If lnode.Attributes("Name") Is Nothing Then Continue For

            mCtrlName = lnode.Attributes("Name").Value
            mCtrlType = lnode.Attributes("Type").Value

            If mCtrlName.ToUpper.Equals("ctxtCode") Then
                lincVal = Val
            End If

            ' Find Equivalent Control in Form based on Name and Type of Control
            lctrl = (From ctrl1 As Control In moCtrls _
                     Where ctrl1.Name = mCtrlName AndAlso ctrl1.GetType.FullName.Equals(mCtrlType) _
                     Select ctrl1).ToList.FirstOrDefault
            ' The name is compared with = and so ignores case, while the type name must match
            ' exactly. When names repeat, FirstOrDefault takes the first control in walk order.
            If lctrl Is Nothing Then Continue For
            ' Populate value to Control
            AssignValueToCtrl(lctrl, lnode)
            If lnode.HasChildNodes Then MoveThroughNodes(ctrl, lnode)

        Next
    End Sub

    ''' <summary>
    ''' Adds leaf editors and non-empty containers to moCtrls, descending into containers through
    ''' AddAllControls. Empty containers and unlisted types are left out, so their saved elements
    ''' find no match.
    ''' </summary>
    Private Shared Sub FindAllControls(ByVal ctrl As Object)
        If Not moReqTypeCtrls.Contains(ctrl.GetType) Then Exit Sub

        Select Case ctrl.GetType.FullName
            Case GetType(DevExpress.XtraEditors.TextEdit).FullName, _
                GetType(DevExpress.XtraEditors.LookUpEdit).FullName, _
                GetType(DevExpress.XtraEditors.DateEdit).FullName, _
                GetType(DevExpress.XtraEditors.CheckEdit).FullName, _
                GetType(DevExpress.XtraEditors.SpinEdit).FullName, _
                GetType(DevExpress.XtraEditors.ComboBoxEdit).FullName, _
                GetType(DevExpress.XtraGrid.GridControl).FullName, _
                GetType(CcmLDMasterGrid).FullName, _
                GetType(DevExpress.XtraEditors.CheckedComboBoxEdit).FullName
                ' We need these controls
                moCtrls.Add(ctrl)
            Case GetType(DevExpress.XtraLayout.LayoutControl).FullName, _
                GetType(DevExpress.XtraEditors.PanelControl).FullName, _
                GetType(System.Windows.Forms.GroupBox).FullName, _
                GetType(DevExpress.XtraTab.XtraTabControl).FullName, _
                GetType(DevExpress.XtraTab.XtraTabPage).FullName
                ' This are parent controls contains child controls
                If Not DirectCast(ctrl, Control).HasChildren Then Exit Sub
                ' A container is added before its children, so the list is in depth-first order.
                moCtrls.Add(ctrl)
                AddAllControls(ctrl)
            Case Else
                ' Remove all other controls
        End Select
    End Sub

    ''' <summary>
    ''' Each branch reads the elements that SerialiseControl writes for that type, so the element
    ''' for the type must be present in the node.
    ''' </summary>
    Private Shared Sub AssignValueToCtrl(ByVal ctrl As Object, ByVal pNode As XmlNode)
        Dim lsVals() As String

        If Not moReqTypeCtrls.Contains(ctrl.GetType) Then Exit Sub
        Select Case ctrl.GetType.FullName
            Case GetType(DevExpress.XtraEditors.TextEdit).FullName
                DirectCast(ctrl, DevExpress.XtraEditors.TextEdit).Text = AssignValue(pNode("Text").FirstChild)
            Case GetType(DevExpress.XtraEditors.LookUpEdit).FullName
                DirectCast(ctrl, DevExpress.XtraEditors.LookUpEdit).Text = AssignValue(pNode("Text").FirstChild)
                If pNode("EditValue") IsNot Nothing Then
                    DirectCast(ctrl, DevExpress.XtraEditors.LookUpEdit).EditValue = AssignValue(pNode("EditValue").FirstChild)
                End If
            Case GetType(DevExpress.XtraEditors.DateEdit).FullName
                DirectCast(ctrl, DevExpress.XtraEditors.DateEdit).EditValue = AssignValue(pNode("EditValue").FirstChild)
            Case GetType(DevExpress.XtraEditors.CheckEdit).FullName
                ' AssignValue returns a string such as True, which is converted to the property's
                ' type at run time.
                DirectCast(ctrl, DevExpress.XtraEditors.CheckEdit).Checked = AssignValue(pNode("Checked").FirstChild)
            Case GetType(DevExpress.XtraEditors.SpinEdit).FullName
                DirectCast(ctrl, DevExpress.XtraEditors.SpinEdit).Value = AssignValue(pNode("Value").FirstChild)
            Case GetType(DevExpress.XtraEditors.ComboBoxEdit).FullName
                ' SelectedIndex is set first and Text last, so the saved Text decides what the
                ' editor shows.
                DirectCast(ctrl, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = AssignValue(pNode("SelectedIndex").FirstChild)
                DirectCast(ctrl, DevExpress.XtraEditors.ComboBoxEdit).Text = AssignValue(pNode("Text").FirstChild)
            Case GetType(DevExpress.XtraEditors.CheckedComboBoxEdit).FullName
                DirectCast(ctrl, DevExpress.XtraEditors.CheckedComboBoxEdit).RefreshEditValue()
                ' An EditValue of "A, B" gives the pieces A and B. Each trimmed piece is used to
                ' look up an item to check, and a piece with no matching item throws and is
                ' ignored by the empty Catch.
                lsVals = AssignValue(pNode("EditValue").FirstChild).ToString.Split(",")
                For Each lval As String In lsVals
                    Try
                        DirectCast(ctrl, DevExpress.XtraEditors.CheckedComboBoxEdit).Properties.Items(lval.Trim).CheckState = System.Windows.Forms.CheckState.Checked
                    Catch ex As Exception

                    End Try

                Next

            Case GetType(DevExpress.XtraGrid.GridControl).FullName, GetType(CcmLDMasterGrid).FullName
               Dim lcGridDataPath As Object = AssignValue(pNode("GridDataPath").FirstChild)
                ' AssignValue returns String.Empty for an empty element, so a grid saved without a
                ' path is left as it is.
                If lcGridDataPath.Equals(String.Empty) Then Exit Sub
                If Not File.Exists(lcGridDataPath) Then Exit Sub
                DeSerialise_GridControl(DirectCast(ctrl, DevExpress.XtraGrid.GridControl), lcGridDataPath)
            Case Else
                ' Do Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Binds a new DataTable read from the file, replacing whatever was bound before.
    ''' </summary>
    Private Shared Sub DeSerialise_GridControl(ByVal pGridCtrl As DevExpress.XtraGrid.GridControl, _
                                               ByVal pcGridDataFilePath As String)
        If Not File.Exists(pcGridDataFilePath) Then Exit Sub
        ' Remove datasource
        pGridCtrl.DataSource = Nothing
        ' Create New Datatable
        Dim ldt As New DataTable
        ' Read XML data to data table
        ldt.ReadXml(pcGridDataFilePath)
        ' Set Grid control data source
        pGridCtrl.DataSource = ldt
        ldt.Dispose()
        ldt = Nothing
    End Sub

    ''' <summary>
    ''' Returns the value of the element's first child node, or String.Empty when the element is
    ''' empty. The result is typed Object because no return type is declared.
    ''' </summary>
    Private Shared Function AssignValue(ByVal pValue As Object)
        If pValue Is Nothing Then
            Return String.Empty
        Else
            Return pValue.Value
        End If
    End Function

End Class
