''' <summary>
''' Fills the custom actions menu from the file that ManageCustomActions writes.
''' </summary>
Public Module CustomActionFrame

    ''' <summary>
    ''' Replaces the menu's items with one item per saved custom action.
    ''' </summary>
    Public Sub RebuildCustomActions(ByVal menu As ToolStripMenuItem)
        menu.DropDownItems.Clear()
        If Not IO.File.Exists(NewMainForm.CustomActionXMLFile) Then Exit Sub
        Dim doc As New Xml.XmlDocument
        doc.Load(NewMainForm.CustomActionXMLFile)
        For Each node As Xml.XmlNode In doc.SelectNodes("/CustomActions/CustomAction")
            ' The same positional layout ManageCustomActions reads: name, command, arguments, target.
            Dim item As ToolStripItem = menu.DropDownItems.Add(node.ChildNodes(0).InnerText)
            item.Tag = New String() {node.ChildNodes(1).InnerText, node.ChildNodes(2).InnerText, node.ChildNodes(3).InnerText}
            AddHandler item.Click, AddressOf RunCustomAction
        Next
    End Sub

    ''' <summary>
    ''' Runs the clicked action here, or on the scanned computer when its target is Remote.
    ''' </summary>
    Private Sub RunCustomAction(ByVal sender As Object, ByVal e As EventArgs)
        Dim action As String() = CType(CType(sender, ToolStripItem).Tag, String())
        WriteLog("Executando ação personalizada " & action(0) & " " & action(1))
        If action(2).ToUpper(Globalization.CultureInfo.CurrentCulture) = "LOCAL" Then
            Process.Start(action(0), action(1))
        Else
            RunRemoteCommand(action(0) & " " & action(1))
        End If
    End Sub
End Module
