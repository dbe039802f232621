' A dialog that loads custom actions from an XML file into a list view, lets the user add, change
' and delete them through a New_Custom_Action dialog, and writes the list back only when OK is
' pressed. The NoActionsDefined flag marks whether the list holds just a placeholder row; load,
' add and delete set it, and the selection handler and OK read it, OK using it to choose between
' deleting the file and rewriting it. Each row is a name followed by three subitems: command line,
' arguments and target.
Imports System.Data
Imports System.Globalization
Imports System.Xml

Public Class ManageCustomActions

    Private AppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private NoActionsDefined As Boolean
    ''' <summary>
    ''' Holds "Local" or "Remote" as last chosen in the add or change dialog; it is set just before
    ''' each use.
    ''' </summary>
    Private Target As String

    Private Sub ManageCustomActions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.XManager
        Me.lv_CAItems.Items.Clear()

        If IO.File.Exists(NewMainForm.CustomActionXMLFile) Then
            Dim doc As New XmlDocument()
            doc.Load(NewMainForm.CustomActionXMLFile)
            ' Each CustomAction node is read by child position: name, command line, arguments,
            ' target, matching the column order OK writes them in.
            Dim CustomActionNodes As XmlNodeList = doc.SelectNodes("/CustomActions/CustomAction")
            ' If the file exists but has no CustomAction nodes, the list stays empty without a
            ' placeholder and NoActionsDefined stays False, so OK rewrites the file instead of
            ' deleting it.
            If CustomActionNodes.Count > 0 Then
                Dim CANode As XmlNode
                For Each CANode In CustomActionNodes
                    ListViewHandler.AddListViewItem(Me.lv_CAItems, CANode.ChildNodes.Item(0).InnerText, _
                        New String() {CANode.ChildNodes.Item(1).InnerText, CANode.ChildNodes.Item(2).InnerText, CANode.ChildNodes.Item(3).InnerText})
                Next
                Me.btn_ChangeCA.Enabled = True
                Me.btn_DeleteCA.Enabled = True
            End If
        Else
            ' The placeholder appears only when the file is missing; the flag keeps it from being
            ' saved or edited.
            ListViewHandler.AddListViewItem(Me.lv_CAItems, "No Custom Actions defined", String.Empty)
            NoActionsDefined = True
        End If

        ListViewHandler.AutoSizeColumns(Me.lv_CAItems)

    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' While only the placeholder row is listed nothing is written, so that row never reaches
        ' the file; a file left from deleted actions is removed.
        If NoActionsDefined Then
            If IO.File.Exists(NewMainForm.CustomActionXMLFile) Then IO.File.Delete(NewMainForm.CustomActionXMLFile)
        Else
            ' The DataSet name and table name become the root and row element names, giving the
            ' /CustomActions/CustomAction shape that the load handler selects.
            Dim ds As New DataSet
            With ds
                .Locale = CultureInfo.InvariantCulture
                .DataSetName = "CustomActions"

                Dim dt As DataTable = Nothing
                ' The DataSet was just created, so this check always passes and the table is
                ' always added.
                If ds.Tables("CustomAction") Is Nothing Then
                    dt = ds.Tables.Add("CustomAction")
                End If

                With dt.Columns
                    ' Column names come from the list view headers in display order, so that order
                    ' fixes the child element order load relies on.
                    For Each CaCol As ColumnHeader In Me.lv_CAItems.Columns
                        .Add(CaCol.Name.ToString)
                    Next
                End With

                Dim dr As DataRow
                For Each item As ListViewItem In Me.lv_CAItems.Items
                    dr = dt.NewRow
                    With dr
                        ' Subitem i goes to column i; the name is subitem 0, so it lands in the
                        ' first column.
                        For i As Integer = 0 To (item.SubItems.Count - 1)
                            .Item(i) = item.SubItems(i).Text
                        Next
                    End With
                    dt.Rows.Add(dr)
                Next
                .WriteXml(NewMainForm.CustomActionXMLFile)
            End With
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btn_NewAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_NewAction.Click

        Dim NewCA As New New_Custom_Action
        NewCA.Text = "Define New Custom Action"
        If NewCA.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The placeholder row is removed before the first real action is added.
            If NoActionsDefined Then
                Me.lv_CAItems.Items.Clear()
            End If
            NoActionsDefined = False

            If NewCA.radio_Local.Checked Then
                Target = "Local"
            Else
                Target = "Remote"
            End If

            ListViewHandler.AddListViewItem(Me.lv_CAItems, NewCA.txt_CAName.Text, _
                New String() {NewCA.txt_CACommandLine.Text, NewCA.txt_Arguments.Text, Target})
            Me.btn_ChangeCA.Enabled = True
            Me.btn_DeleteCA.Enabled = True

            MessageBox.Show("Custom Action created succesfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ListViewHandler.AutoSizeColumns(Me.lv_CAItems)

    End Sub

    Private Sub btn_DeleteCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DeleteCA.Click

        ' Only Yes deletes; No and Cancel both leave the list unchanged.
        If MessageBox.Show("Delete all selected Custom Action? ", "Delete", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            For Each SelectedItem As ListViewItem In Me.lv_CAItems.SelectedItems
                Me.lv_CAItems.Items.Remove(SelectedItem)
            Next
            ' With the list emptied the placeholder returns and the flag is set, so OK deletes the
            ' file rather than saving the placeholder.
            If Me.lv_CAItems.Items.Count = 0 Then
                Me.btn_ChangeCA.Enabled = False
                Me.btn_DeleteCA.Enabled = False
                ListViewHandler.AddListViewItem(Me.lv_CAItems, "No Custom Actions defined", String.Empty)
                NoActionsDefined = True
            End If
        End If

    End Sub

    Private Sub btn_ChangeCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ChangeCA.Click

        ' Without a selection there is no row to load into the dialog.
        If Me.lv_CAItems.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim ChangeCA As New New_Custom_Action
        ChangeCA.Text = "Modify Custom Action"
        ChangeCA.txt_CAName.Text = Me.lv_CAItems.SelectedItems(0).Text
        ChangeCA.txt_CACommandLine.Text = Me.lv_CAItems.SelectedItems(0).SubItems(1).Text
        ChangeCA.txt_Arguments.Text = Me.lv_CAItems.SelectedItems(0).SubItems(2).Text
        ' The comparison ignores case, so "local" or "LOCAL" selects the Local option; any other
        ' text selects Remote.
        If Me.lv_CAItems.SelectedItems(0).SubItems(3).Text.ToUpper = "LOCAL" Then
            ChangeCA.radio_Local.Checked = True
            ChangeCA.radio_Remote.Checked = False
        Else
            ChangeCA.radio_Local.Checked = False
            ChangeCA.radio_Remote.Checked = True
        End If
        If ChangeCA.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If ChangeCA.radio_Local.Checked Then
                Target = "Local"
            Else
                Target = "Remote"
            End If

            ' Only the first selected item is changed, which is why the selection handler disables
            ' this button for multiple selections.
            Me.lv_CAItems.SelectedItems(0).Text = ChangeCA.txt_CAName.Text
            Me.lv_CAItems.SelectedItems(0).SubItems(1).Text = ChangeCA.txt_CACommandLine.Text
            Me.lv_CAItems.SelectedItems(0).SubItems(2).Text = ChangeCA.txt_Arguments.Text
            Me.lv_CAItems.SelectedItems(0).SubItems(3).Text = Target

            MessageBox.Show("Custom Action modified succesfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ListViewHandler.AutoSizeColumns(Me.lv_CAItems)

    End Sub

    Private Sub lv_CAItems_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lv_CAItems.ItemSelectionChanged

        ' Editing acts only on the first selected item, so it is disabled for multiple selections
        ' and for the placeholder row. An empty selection is caught by the guard in
        ' btn_ChangeCA_Click.
        If Me.lv_CAItems.SelectedItems.Count > 1 OrElse NoActionsDefined Then
            Me.btn_ChangeCA.Enabled = False
        Else
            Me.btn_ChangeCA.Enabled = True
        End If

    End Sub
End Class
