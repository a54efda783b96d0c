' Saves the values of recognised editor, grid and container controls on a form to an XML file, and
' later writes them back into the same form. Serialise walks the control tree and writes one
' nested Control element per recognised control, with Type, Name and Visible attributes and typed
' value elements; each grid's rows go to a separate XML file beside it. DeSerialise first gathers
' the form's recognised controls into moCtrls. It then walks the saved nodes, matches each to a
' control by name and full type name, and pushes the values back. Both entry points set the shared
' FilePath, FileUid and moReqTypeCtrls, so every other method depends on one of them having run
' first. Option Compare Text makes the = and Select Case string comparisons here case-insensitive,
' but not the .Equals calls.
Option Compare Text

Public Class CCMFormSerialise
    ''' <summary>
    ''' The main file's full path is FilePath &amp; FileUid &amp; this name, so a different FileUid
    ''' gives a separate file in the same folder.
    ''' </summary>
    Public Const mcSerialiseFileName As String = "Serialise.xml"
    ''' <summary>
    ''' Holds exact Type objects, and Contains compares them by equality, so a subclass of a listed
    ''' type is not matched.
    ''' </summary>
    Public Shared moReqTypeCtrls As ArrayList
    ''' <summary>
    ''' A flat list of the form's recognised controls, rebuilt on each DeSerialise and searched by
    ''' MoveThroughNodes.
    ''' </summary>
    Public Shared moCtrls As List(Of Control)
    ''' <summary>
    ''' The current node's name and type, read by the lookup lambda in MoveThroughNodes.
    ''' </summary>
    Public Shared mCtrlName As String = String.Empty
    Public Shared mCtrlType = Nothing
    Public Shared mcFilePath As String = String.Empty
    Public Shared mcFileUid As String = String.Empty

    ''' <summary>
    ''' The getter creates the temp subfolder on every read if it is missing. For example, a stored
    ''' path "C:\App" and a datatemp setting of "Temp" return "C:\App\Temp\" with the trailing
    ''' backslash that the file-name concatenations rely on.
    ''' </summary>
    Public Shared Property FilePath() As String
        Get
            Dim loTempDir As New System.IO.DirectoryInfo(mcFilePath & "\" & AppParameterINI.Get("datatemp"))
            If loTempDir.Exists = False Then loTempDir.Create()
            Return mcFilePath & "\" & AppParameterINI.Get("datatemp") & "\"
        End Get
        Set(value As String)
            mcFilePath = value
        End Set
    End Property

    Public Shared Property FileUid() As String
        Get
            Return mcFileUid
        End Get
        Set(value As String)
            mcFileUid = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on each call with 14 types: seven editors, one grid base type, CcmLDMasterGrid and
    ''' five containers, so callers can use it without any earlier setup.
    ''' </summary>
    Public Shared Sub AddRequiredCtrlType()
        moReqTypeCtrls = New ArrayList
        moReqTypeCtrls.AddRange({GetType(DevExpress.XtraEditors.TextEdit), GetType(DevExpress.XtraEditors.LookUpEdit), GetType(DevExpress.XtraEditors.DateEdit), GetType(DevExpress.XtraEditors.CheckEdit), GetType(DevExpress.XtraEditors.ComboBoxEdit), GetType(DevExpress.XtraEditors.SpinEdit), GetType(DevExpress.XtraEditors.CheckedComboBoxEdit), GetType(DevExpress.XtraEditors.PanelControl), GetType(GroupBox), GetType(DevExpress.XtraLayout.LayoutControl), GetType(DevExpress.XtraGrid.GridControl), GetType(DevExpress.XtraTab.XtraTabControl), GetType(DevExpress.XtraTab.XtraTabPage), GetType(CcmLDMasterGrid)})
    End Sub

    ''' <summary>
    ''' Deletes any earlier file first, so the output only ever holds the current save, written in
    ''' the system default encoding.
    ''' </summary>
    Public Shared Sub Serialise(ByVal ctrl As Object, ByVal pcSerialisePath As String, ByVal pcFileUID As String)
        FilePath = pcSerialisePath
        FileUid = pcFileUID
        If System.IO.File.Exists(FilePath & FileUid & mcSerialiseFileName) = True Then
            System.IO.File.Delete(FilePath & FileUid & mcSerialiseFileName)
        End If
        ' The writer is created before the Try, so the Finally only has a writer to close once it
        ' exists.
        Dim logxml As New Xml.XmlTextWriter(FilePath & FileUid & mcSerialiseFileName, System.Text.Encoding.Default)
        Try
        logxml.Formatting = Xml.Formatting.Indented
        logxml.WriteStartDocument() 'Writes a <?xml version="1.0"> declaration.
        logxml.WriteStartElement("Controls")

        'Adding necessary control types to the arraylist
        AddRequiredCtrlType()

        'Move into each container control on the form and checks required control types 
        'Then writes to XML
        MoveThroughControls(ctrl, logxml)

        logxml.WriteEndElement()        'Closes the open <Controls> element.
        logxml.WriteEndDocument()       'Closes the document.
        logxml.Flush()
        Finally
        logxml.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Visits only the direct children. Deeper levels are reached because WriteCtrlValueInformation
    ''' calls back here for containers before the parent's element is closed, so child Control
    ''' elements end up nested inside their container's element.
    ''' </summary>
    Public Shared Sub MoveThroughControls(ByVal ctrl As Object, ByVal xmltxtWriter As Xml.XmlTextWriter)
        For Each ce As Object In CType(ctrl, Control).Controls
            WriteCtrlInformation(ce, xmltxtWriter)
        Next
    End Sub

    ''' <summary>
    ''' A control whose exact type is not listed is skipped together with its whole subtree, so
    ''' editors inside an unlisted container are never saved.
    ''' </summary>
    Private Shared Sub WriteCtrlInformation(ByVal ce As Object, ByVal xmltxtWriter As Xml.XmlTextWriter)
        'If control type has been added to the arraylist then write it
        If moReqTypeCtrls.Contains(ce.GetType) = False Then Exit Sub

        xmltxtWriter.WriteStartElement("Control")
        ' The full type name written here is what MoveThroughNodes later compares,
        ' case-sensitively, against GetType.FullName.
        xmltxtWriter.WriteAttributeString("Type", CType(ce, Control).GetType.ToString)
        xmltxtWriter.WriteAttributeString("Name", CType(ce, Control).Name)
        xmltxtWriter.WriteAttributeString("Visible", CStr(CType(ce, Control).Visible))

        'Write into the XML based on the control type
        WriteCtrlValueInformation(ce, xmltxtWriter)

        xmltxtWriter.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The grid's data file is named from FilePath, FileUid and the main view's name. It is deleted
    ''' first, so a null or empty source leaves no stale file for DeSerialise to load.
    ''' </summary>
    Private Shared Sub WriteCtrlValueForGridControl(ByVal gridCtrl As DevExpress.XtraGrid.GridControl)

        If System.IO.File.Exists(FilePath & FileUid & gridCtrl.MainView.Name & ".xml") = True Then
            System.IO.File.Delete(FilePath & FileUid & gridCtrl.MainView.Name & ".xml")
        End If
        If gridCtrl.DataSource Is Nothing Then
            Exit Sub
        Else
            ' These type checks are exact, so a table or view of a derived type falls through to
            ' the Else below and no file is written.
            If gridCtrl.DataSource.GetType.Equals(GetType(System.Data.DataTable)) Then
                If CType(gridCtrl.DataSource, System.Data.DataTable).Rows.Count = 0 Then
                    Exit Sub
                End If
            ElseIf gridCtrl.DataSource.GetType.Equals(GetType(System.Data.DataView)) Then
                If CType(gridCtrl.DataSource, System.Data.DataView).ToTable.Rows.Count = 0 Then
                    Exit Sub
                End If
            End If
        End If

        Dim loDt As New System.Data.DataTable
        loDt.TableName = gridCtrl.MainView.Name

        If gridCtrl.DataSource.GetType.Equals(GetType(System.Data.DataTable)) Then
            loDt = CType(gridCtrl.DataSource, System.Data.DataTable).Copy
        ElseIf gridCtrl.DataSource.GetType.Equals(GetType(System.Data.DataView)) Then
            loDt = CType(gridCtrl.DataSource, System.Data.DataView).ToTable.Copy
        ElseIf gridCtrl.DataSource.GetType.FullName.Equals("System.Data.DataViewManagerListItemTypeDescriptor") Then
            ' For a grid bound to a DataSet through a DataMember, the named view is looked up
            ' through the type descriptor and copied. This branch has no row-count check, so an
            ' empty table is still written.
            loDt = CType(System.ComponentModel.TypeDescriptor.GetProperties(gridCtrl.DataSource)(gridCtrl.DataMember).GetValue(gridCtrl.DataSource), System.Data.DataView).ToTable.Copy
        Else
            loDt.Dispose()
            Exit Sub
        End If

        Dim loDs As New DataSet
        loDs.Tables.Add(loDt)
        ' The inline schema lets GenerateGridControlGrid read the file back into an empty
        ' DataTable with its columns and types.
        loDs.Tables(0).WriteXml(FilePath & FileUid & gridCtrl.MainView.Name & ".xml", System.Data.XmlWriteMode.WriteSchema, True)
        loDt.Dispose()
        loDs.Dispose()
    End Sub

    Private Shared Sub WriteCtrlValueInformation(ByVal ce As Object, ByVal xmltxtWriter As Xml.XmlTextWriter)

        If moReqTypeCtrls.Contains(ce.GetType) = False Then Exit Sub

        Select Case ce.GetType.FullName
            Case GetType(DevExpress.XtraEditors.TextEdit).FullName
                ' TextEdit text is trimmed on save, so surrounding spaces are not restored.
                xmltxtWriter.WriteElementString("Value", CType(ce, DevExpress.XtraEditors.TextEdit).Text.Trim)
            Case GetType(DevExpress.XtraEditors.LookUpEdit).FullName
                xmltxtWriter.WriteElementString("Value", CType(ce, DevExpress.XtraEditors.LookUpEdit).Text)
                ' When EditValue is Nothing rather than DBNull, an empty element is written, which
                ' GetNodeValue reads back as an empty string.
                If IsDBNull(CType(ce, DevExpress.XtraEditors.LookUpEdit).EditValue) = False Then
                    xmltxtWriter.WriteElementString("EditValue", CType(ce, DevExpress.XtraEditors.LookUpEdit).EditValue)
                Else
                    'no edit value found.
                End If
            Case GetType(DevExpress.XtraEditors.DateEdit).FullName
                ' EditValue is converted to text implicitly, and on restore the string is assigned
                ' back to EditValue as it stands.
                xmltxtWriter.WriteElementString("EditValue", CType(ce, DevExpress.XtraEditors.DateEdit).EditValue)
            Case GetType(DevExpress.XtraEditors.CheckEdit).FullName
                ' Checked is written as "True" or "False", which CBool parses on restore.
                xmltxtWriter.WriteElementString("CheckState", CType(ce, DevExpress.XtraEditors.CheckEdit).Checked)
            Case GetType(DevExpress.XtraEditors.SpinEdit).FullName
                ' The SpinEdit's Value is stored under the element name DecimalPlace and read back
                ' with CDec.
                xmltxtWriter.WriteElementString("DecimalPlace", CType(ce, DevExpress.XtraEditors.SpinEdit).Value)
            Case GetType(DevExpress.XtraEditors.ComboBoxEdit).FullName
                xmltxtWriter.WriteElementString("SelectedIndex", CType(ce, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex)
                xmltxtWriter.WriteElementString("Value", CType(ce, DevExpress.XtraEditors.ComboBoxEdit).Text)
            Case GetType(DevExpress.XtraEditors.CheckedComboBoxEdit).FullName
                xmltxtWriter.WriteElementString("EditValue", CType(ce, DevExpress.XtraEditors.CheckedComboBoxEdit).EditValue)
            Case GetType(DevExpress.XtraGrid.GridControl).FullName, GetType(CcmLDMasterGrid).FullName
                Dim loCtrl1 As String = CType(ce, DevExpress.XtraGrid.GridControl).MainView.Name
                xmltxtWriter.WriteElementString("CtrlName", loCtrl1)
                ' The data file path is recorded even when the grid has no data and no file gets
                ' written. On restore, the File.Exists check covers that case.
                xmltxtWriter.WriteElementString("DataSource", FilePath & FileUid & loCtrl1 & ".xml")
                WriteCtrlValueForGridControl(CType(ce, DevExpress.XtraGrid.GridControl))
            ' A container with no children still gets an empty Control element, and a container
            ' with children has its children written inside its own element.
            Case GetType(DevExpress.XtraLayout.LayoutControl).FullName, GetType(DevExpress.XtraEditors.PanelControl).FullName, GetType(GroupBox).FullName, GetType(DevExpress.XtraTab.XtraTabControl).FullName, GetType(DevExpress.XtraTab.XtraTabPage).FullName
                'Skip and do nothing, just go and move through each control one at a time
                If CType(ce, Control).HasChildren = False Then Exit Sub
                MoveThroughControls(ce, xmltxtWriter)
            Case Else
                'Added without a value
        End Select

    End Sub

    ''' <summary>
    ''' If the saved file is missing, the method returns and the form is left unchanged.
    ''' </summary>
    Public Shared Sub DeSerialise(ByVal ctrl As Object, ByVal pcSerialisePath As String, ByVal pcFileUID As String)
        FilePath = pcSerialisePath
        FileUid = pcFileUID
        If System.IO.File.Exists(FilePath & FileUid & mcSerialiseFileName) = False Then
            Exit Sub
        End If

        Dim LogXml As New Xml.XmlDocument

        AddRequiredCtrlType()

        'load the file
        LogXml.Load(FilePath & FileUid & mcSerialiseFileName)
        moCtrls = New List(Of Control)
        'Add all controls to the form recursively
        'This ensures that there is a unique list of all controls on the form
        'Used in conjuntion below to obtain the correct control object relevant to control item of same type
        AddAllControls(ctrl)

        ' Item(0) is the XML declaration written by WriteStartDocument, so Item(1) is the Controls
        ' root. Whitespace from indenting is not kept as nodes because XmlDocument does not
        ' preserve it by default.
        Dim llistCountries As Xml.XmlNode = LogXml.ChildNodes.Item(1)

        MoveThroughNodes(ctrl, llistCountries)

    End Sub

    Public Shared Sub AddAllControls(ByVal ctrl As Object)
        For Each ce As Object In CType(ctrl, Control).Controls
            AddCtrl(ce)
        Next
    End Sub

    ''' <summary>
    ''' Only Control elements carry a Name attribute, so value elements such as Value or EditValue
    ''' are skipped here. The lookup scans the whole flat list rather than the parent's children, so
    ''' when two controls share a name and type, the first one found depth-first always wins. The
    ''' lambda reads the shared fields, so ToList runs before the recursion below overwrites them.
    ''' </summary>
    Public Shared Sub MoveThroughNodes(ByVal ctrl As Object, ByVal pNode As Xml.XmlNode)
        For Each ch As Xml.XmlNode In pNode.ChildNodes
            If (ch.Attributes("Name") Is Nothing = True) Then Continue For
            mCtrlName = ch.Attributes("Name").Value
            mCtrlType = ch.Attributes("Type").Value

            Dim tmp As Control = moCtrls.Where(
              Function(ctrl1)
                  Return ctrl1.Name = mCtrlName _
                      AndAlso ctrl1.GetType.FullName.Equals(mCtrlType)
              End Function).Select(
              Function(ctrl1)
                  Return ctrl1
              End Function).ToList.FirstOrDefault

            ' A saved control with no match on the form is skipped together with its nested
            ' children, because this Continue For comes before the recursion.
            If tmp Is Nothing Then
                'move on to the next control
                Continue For
            End If

            'Handle the control to set its values
            HandleNodeAttributes(tmp, ch)

            If ch.HasChildNodes = True Then
                'Move through this AGAIN as you want to move through all the child controls, as there could be a Layout Container with children...
                MoveThroughNodes(ctrl, ch)
            End If


        Next
    End Sub

    ''' <summary>
    ''' Editors and grids are added directly. A container is added only when it has children, and is
    ''' then descended into, so the list mirrors what Serialise would have walked.
    ''' </summary>
    Private Shared Sub AddCtrl(ByVal ce As Object)
        'checks that the control type is a required one
        If moReqTypeCtrls.Contains(ce.GetType) = False Then Exit Sub

        Select Case ce.GetType.FullName
            Case GetType(DevExpress.XtraEditors.TextEdit).FullName, GetType(DevExpress.XtraEditors.LookUpEdit).FullName, GetType(DevExpress.XtraEditors.DateEdit).FullName, GetType(DevExpress.XtraEditors.CheckEdit).FullName, GetType(DevExpress.XtraEditors.SpinEdit).FullName, GetType(DevExpress.XtraEditors.ComboBoxEdit).FullName, GetType(DevExpress.XtraGrid.GridControl).FullName, GetType(DevExpress.XtraEditors.CheckedComboBoxEdit).FullName, GetType(CcmLDMasterGrid).FullName
                moCtrls.Add(CType(ce, Control))
            Case GetType(DevExpress.XtraLayout.LayoutControl).FullName, GetType(DevExpress.XtraEditors.PanelControl).FullName, GetType(GroupBox).FullName, GetType(DevExpress.XtraTab.XtraTabControl).FullName, GetType(DevExpress.XtraTab.XtraTabPage).FullName
                'Skip and do nothing, just go and move through each control one at a time
                If CType(ce, Control).HasChildren = False Then Exit Sub
                moCtrls.Add(CType(ce, Control))
                AddAllControls(ce)
        End Select
    End Sub

    ''' <summary>
    ''' Each branch expects the child elements that WriteCtrlValueInformation wrote for that type,
    ''' and it reads them by element name, not by position.
    ''' </summary>
    Private Shared Sub HandleNodeAttributes(ByVal ce As Object, ByVal node As Xml.XmlNode)

        If moReqTypeCtrls.Contains(ce.GetType) = False Then Exit Sub

        Select Case ce.GetType.FullName
            Case GetType(DevExpress.XtraEditors.TextEdit).FullName
                CType(ce, DevExpress.XtraEditors.TextEdit).Text = CStr(GetNodeValue(node.Item("Value").FirstChild))
            Case GetType(DevExpress.XtraEditors.LookUpEdit).FullName
                CType(ce, DevExpress.XtraEditors.LookUpEdit).Text = CStr(GetNodeValue(node.Item("Value").FirstChild))
                If node.Item("EditValue") IsNot Nothing Then
                    CType(ce, DevExpress.XtraEditors.LookUpEdit).EditValue = GetNodeValue(node.Item("EditValue").FirstChild)
                End If
            Case GetType(DevExpress.XtraEditors.DateEdit).FullName
                CType(ce, DevExpress.XtraEditors.DateEdit).EditValue = GetNodeValue(node.Item("EditValue").FirstChild)
            Case GetType(DevExpress.XtraEditors.CheckEdit).FullName
                CType(ce, DevExpress.XtraEditors.CheckEdit).Checked = CBool(GetNodeValue(node.Item("CheckState").FirstChild))
            Case GetType(DevExpress.XtraEditors.SpinEdit).FullName
                CType(ce, DevExpress.XtraEditors.SpinEdit).Value = CDec(GetNodeValue(node.Item("DecimalPlace").FirstChild))
            Case GetType(DevExpress.XtraEditors.ComboBoxEdit).FullName
                ' The index is set first and the saved text is applied after it, so the text is
                ' the value the control is left showing.
                CType(ce, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = CInt(GetNodeValue(node.Item("SelectedIndex").FirstChild))
                CType(ce, DevExpress.XtraEditors.ComboBoxEdit).Text = CStr(GetNodeValue(node.Item("Value").FirstChild))
            Case GetType(DevExpress.XtraEditors.CheckedComboBoxEdit).FullName
                CType(ce, DevExpress.XtraEditors.CheckedComboBoxEdit).RefreshEditValue()
                ' The saved EditValue is split on commas, and each trimmed piece is looked up as
                ' an item value. For example, "A, B" checks the items whose values are "A" and
                ' "B".
                Dim laItem As String() = CType(GetNodeValue(node.Item("EditValue").FirstChild).ToString.Split(","c), String())
                For Each ln As String In laItem
                    ' A piece with no matching item throws, and the empty Catch skips it, so the
                    ' remaining items are still checked.
                    Try
                        CType(ce, DevExpress.XtraEditors.CheckedComboBoxEdit).Properties.Items.Item(CObj(ln.Trim)).CheckState = CheckState.Checked
                    Catch ex As Exception
                    End Try
                Next
            Case GetType(DevExpress.XtraGrid.GridControl).FullName, GetType(CcmLDMasterGrid).FullName
                Dim ltemp1 As Object = GetNodeValue(node.Item("DataSource").FirstChild)
                ' An empty DataSource path, or a data file that was never written, leaves the
                ' grid's current data untouched.
                If ltemp1.Equals(String.Empty) Then Exit Sub
                If System.IO.File.Exists(CStr(ltemp1)) = False Then Exit Sub
                GenerateGridControlGrid(CType(ce, DevExpress.XtraGrid.GridControl), CStr(ltemp1))
            Case Else
                'Control is handled when checking movecontrolsandvalues attributes to cross check against the listing of the main form controls
                'this is required as the node may be of the same type but may not be the correct control to modify when there are multiple controls of one type and
                'the XML only has the name and type, not the parent containter.
        End Select

    End Sub

    Private Shared Sub GenerateGridControlGrid(ByVal gridCtrl As DevExpress.XtraGrid.GridControl, ByVal pcXmlFile As String)

        If System.IO.File.Exists(pcXmlFile) = False Then
            Exit Sub
        End If
        ' The grid is unbound before the new table is loaded. ReadXml builds the columns from the
        ' schema written in WriteCtrlValueForGridControl.
        gridCtrl.DataSource = Nothing
        Dim loDt As New System.Data.DataTable
        Dim lneumReadMode As System.Data.XmlReadMode = loDt.ReadXml(pcXmlFile)
        gridCtrl.DataSource = loDt
        loDt.Dispose()
        loDt = Nothing
    End Sub

    ''' <summary>
    ''' The parameter is untyped, so node.Value is resolved late. An empty element has no
    ''' FirstChild, and for that case an empty string is returned instead of Nothing.
    ''' </summary>
    Private Shared Function GetNodeValue(ByVal node) As Object
        'checks for DBNulls Value as it causes an error in the String() conversion in VB.Net
        If node Is Nothing Then
            Return String.Empty
        End If
        Return node.Value
    End Function

End Class
