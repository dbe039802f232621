Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Shared helpers that fill, sort, save and reload the main form's listviews, and read the
''' favourites list.
''' </summary>
Public NotInheritable Class ListViewHandler

#Region "ListView methods"
    Private Sub New()
        'just for hiding the default constructor, to prevent devs from creating new instances
    End Sub
    ''' <summary>
    ''' Adds columns to the Listviews
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub AddListViewColumns()
        ' SortListView picks comparers by column index. Reordering these arrays changes which
        ' column sorts as a number or a date, for example process columns 2 to 4 and disk columns
        ' 3 to 4.
        Dim Headers_summary() As String = {"Propriedade", "Valor"}
        Dim Headers_services() As String = {"Nome Serviço", "Nome Exibição", "Estado", "Modo Inicial", "Conta", "Nome Arquivo", "Descrição"}
        Dim Headers_processes() As String = {"Nome Processo", "Caminho Arquivo Processo", "ID Processo", "Memória Usada (KB)", "Swap Usado (KB)"}
        Dim Headers_updates() As String = {"Descrição Atualização", "Tipo de Atualização", "Data de Instalação"}
        Dim Headers_environment() As String = {"Nome da Variável", "Valor", "NomeUsuario", "Escopo"}
        Dim Headers_software() As String = {"Nome Programa", "Versão", "Publicante", "Caminho Instalação", "String Desinstalação", "String Des.Silenciosa"}
        Dim Headers_usersandgroups() As String = {"Filiação Grupo"}
        Dim Headers_codecs() As String = {"Nome Codec", "Versão", "Descrição", "Tipo", "Data Instalação"}
        Dim Headers_disks() As String = {"Nome", "Tipo", "Nome Volume", "Tamanho", "EspaçoLivre", "Sist. Arquivos", "Status", "Num. Série"}
        Dim Headers_startup() As String = {"Nome", "Comando", "Local", "Usuário"}
        Dim Headers_gpo() As String = {"Nome", "Tipo", "Acesso Negado", "ID", "Caminho"}

        AddColumnHeaders(Headers_summary, NewMainForm.lv_Summary)
        AddColumnHeaders(Headers_services, NewMainForm.lv_Services)
        AddColumnHeaders(Headers_processes, NewMainForm.lv_Processes)
        AddColumnHeaders(Headers_updates, NewMainForm.lv_Updates)
        AddColumnHeaders(Headers_environment, NewMainForm.lv_Env)
        AddColumnHeaders(Headers_software, NewMainForm.lv_Software)
        AddColumnHeaders(Headers_usersandgroups, NewMainForm.lv_UsersGroups)
        AddColumnHeaders(Headers_codecs, NewMainForm.lv_Codecs)
        AddColumnHeaders(Headers_disks, NewMainForm.lv_Disks)
        AddColumnHeaders(Headers_startup, NewMainForm.lv_Startup)
        AddColumnHeaders(Headers_gpo, NewMainForm.lv_GPO)
    End Sub
    ''' <summary>
    ''' Defines type of sorting to apply to listview
    ''' </summary>
    ''' <param name="lv"></param>
    ''' <param name="col"></param>
    ''' <remarks></remarks>
    Public Shared Sub SortListView(ByVal lv As System.Windows.Forms.ListView, _
                                    ByVal col As System.Windows.Forms.ColumnClickEventArgs)
        With lv
            ' There is one direction per listview, not per column. Clicking a different column
            ' continues from the last direction used.
            If .Sorting = SortOrder.Ascending Then
                .Sorting = SortOrder.Descending
            Else
                .Sorting = SortOrder.Ascending
            End If

            ' Matching is on the control's Name. A renamed control falls through to the plain
            ' string comparer.
            Select Case .Name.ToString.ToLower(Globalization.CultureInfo.CurrentCulture)
                Case "lv_summary", "lv_services", "lv_env", "lv_usersgroups", "lv_startup"
                    ' A new comparer is made on every click so it holds the clicked column index.
                    .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.String)
                Case "lv_software"
                    Select Case col.Column
                        Case 3
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.String)
                        Case Else
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.String)
                    End Select
                Case "lv_processes"
                    Select Case col.Column
                        Case 2 To 4
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.Integer)
                        Case Else
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.String)
                    End Select
                Case "lv_updates"
                    Select Case col.Column
                        Case 2
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.Date)
                        Case Else
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.String)
                    End Select
                Case "lv_codecs"
                    Select Case col.Column
                        Case 1
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.Integer)
                        Case 4
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.DateTime)
                        Case Else
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.String)
                    End Select
                Case "lv_disks"
                    Select Case col.Column
                        Case 3 To 4
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.Integer)
                        Case Else
                            .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.String)
                    End Select
                Case Else
                    .ListViewItemSorter = New ListViewItemComparer(col.Column, ListViewColumnDataType.String)
            End Select

        End With
    End Sub
    ''' <summary>
    ''' Adds line item to listview and automatically adds text style attributes
    ''' </summary>
    ''' <param name="lv"></param>
    ''' <param name="lvi_name"></param>
    ''' <param name="Subitem"></param>
    ''' <remarks></remarks>
    Public Shared Sub AddListViewItem(ByVal lv As ListView, ByVal lvi_name As String, ByVal Subitem As String)
        Dim lvi As New ListViewItem(lvi_name)
        With lvi
            ' Lets each subitem keep its own font and colour instead of inheriting the item's.
            .UseItemStyleForSubItems = False
            .IndentCount = 1
            .SubItems.Add(Subitem)
        End With
        lv.Items.Add(lvi)
    End Sub
    ''' <summary>
    ''' Adds line item to listview and automatically adds text style attributes
    ''' </summary>
    ''' <param name="lv">listview to add item to</param>
    ''' <param name="lvi_name">TEXT of the rootitem for sorting purposes</param>
    ''' <param name="Subitems">ARRAY of subitems</param>
    ''' <remarks></remarks>
    Public Shared Sub AddListViewItem(ByVal lv As ListView, ByVal lvi_name As String, ByVal ParamArray Subitems() As String)
        Dim lvi As New ListViewItem(lvi_name)
        With lvi
            .UseItemStyleForSubItems = False
            .IndentCount = 1
            ' With no extra arguments the ParamArray is empty and no subitems are added.
            For i As Integer = Subitems.GetLowerBound(0) To Subitems.GetUpperBound(0)
                .SubItems.Add(Subitems(i))
            Next
        End With
        lv.Items.Add(lvi)
    End Sub
    ''' <summary>
    ''' Adds line item to listview and automatically adds text style attributes
    ''' </summary>
    ''' <param name="lv">listview to add item to</param>
    ''' <param name="lvi_name">TEXT of the ROOTITEM</param>
    ''' <remarks></remarks>
    Public Shared Sub AddListViewItem(ByVal lv As ListView, ByVal lvi_icon As Integer, ByVal lvi_name As String)
        Dim lvi As New ListViewItem(lvi_name, lvi_icon)
        With lvi
            .UseItemStyleForSubItems = False
            .IndentCount = 1
        End With
        lv.Items.Add(lvi)
    End Sub
    ''' <summary>
    ''' Adds line item to listview and automatically adds text style attributes
    ''' </summary>
    ''' <param name="lv">listview to add item to</param>
    ''' <param name="lvi_icon">STRING icon of the item</param>
    ''' <param name="lvg">listviewgroup to add the item to</param>
    ''' <param name="lvi_name">STRING text name</param>
    ''' <param name="Subitems">ARRAY subitems</param>
    ''' <remarks></remarks>
    Public Shared Sub AddListViewItem(ByVal lv As ListView, ByVal lvi_icon As String, ByVal lvg As ListViewGroup, ByVal lvi_name As String, ByVal ParamArray Subitems() As String)
        Dim lvi As New ListViewItem(lvi_name, lvi_icon)
        With lvi
            .UseItemStyleForSubItems = False
            .IndentCount = 1
            For i As Integer = Subitems.GetLowerBound(0) To Subitems.GetUpperBound(0)
                .SubItems.Add(Subitems(i))
            Next
        End With
        lv.Items.Add(lvi)
        ' The item must be in lv.Items to be shown. Adding it to the group only sets its group
        ' membership.
        lvg.Items.Add(lvi)
    End Sub
    ''' <summary>
    ''' Adds line item to listview and automatically adds text style attributes
    ''' </summary>
    ''' <param name="lv">listview to add item to</param>
    ''' <param name="lvi_icon">STRING icon of the item</param>
    ''' <param name="lvi_name">STRING text name</param>
    ''' <param name="Subitems">ARRAY subitems</param>
    ''' <remarks></remarks>
    Public Shared Sub AddListViewItem(ByVal lv As ListView, ByVal lvi_icon As String, ByVal lvi_name As String, ByVal ParamArray Subitems() As String)
        Dim lvi As New ListViewItem(lvi_name, lvi_icon)
        With lvi
            .UseItemStyleForSubItems = False
            ' Unlike the overloads above, these leave IndentCount at its default.
            For i As Integer = Subitems.GetLowerBound(0) To Subitems.GetUpperBound(0)
                .SubItems.Add(Subitems(i))
            Next
        End With
        lv.Items.Add(lvi)
    End Sub
    ''' <summary>
    ''' Adds line item to listview and automatically adds text style attributes
    ''' </summary>
    ''' <param name="lv">listview to add item to</param>
    ''' <param name="lvi_icon">INTEGER icon of the item</param>
    ''' <param name="lvi_name">STRING text name</param>
    ''' <param name="Subitems">ARRAY subitems</param>
    ''' <remarks></remarks>
    Public Shared Sub AddListViewItem(ByVal lv As ListView, ByVal lvi_icon As Integer, ByVal lvi_name As String, ByVal ParamArray Subitems() As String)
        Dim lvi As New ListViewItem(lvi_name, lvi_icon)
        With lvi
            .UseItemStyleForSubItems = False
            For i As Integer = Subitems.GetLowerBound(0) To Subitems.GetUpperBound(0)
                .SubItems.Add(Subitems(i))
            Next
        End With
        lv.Items.Add(lvi)
    End Sub
    ''' <summary>
    ''' Adds line item to listview and automatically adds text style attributes
    ''' </summary>
    ''' <param name="lv">listview to add item to</param>
    ''' <param name="lvi_icon">STRING icon of the item</param>
    ''' <param name="TextColor">COLOR of the text</param>
    ''' <param name="lvi_name">STRING text name</param>
    ''' <param name="Subitems">ARRAY subitems</param>
    ''' <remarks></remarks>
    Public Shared Sub AddListViewItem(ByVal lv As ListView, ByVal lvi_icon As String, ByVal TextColor As System.Drawing.Color, ByVal lvi_name As String, ByVal ParamArray Subitems() As String)
        Dim lvi As New ListViewItem(lvi_name, lvi_icon)
        With lvi
            .UseItemStyleForSubItems = False
            For i As Integer = Subitems.GetLowerBound(0) To Subitems.GetUpperBound(0)
                .SubItems.Add(Subitems(i))
            Next
            ' With UseItemStyleForSubItems False, the item's ForeColor colours only the first
            ' column. Subitems keep their default colour.
            .ForeColor = TextColor
        End With
        lv.Items.Add(lvi)
    End Sub
    ''' <summary>
    ''' Adds headers to columns of listview
    ''' </summary>
    ''' <param name="headers">ARRAY of header texts for addition</param>
    ''' <param name="lv">listview to add columns to</param>
    ''' <remarks></remarks>
    Public Shared Sub AddColumnHeaders(ByVal headers() As String, ByVal lv As ListView)
        With lv
            ' Headers are added only to a listview with no columns, so repeated calls don't
            ' duplicate them. ClearAllListViews empties the columns, so calling this again
            ' recreates them.
            If .Columns.Count = 0 Then
                For i As Integer = headers.GetLowerBound(0) To headers.GetUpperBound(0)
                    Dim ch As ColumnHeader = New ColumnHeader
                    With ch
                        .Text = headers(i)
                    End With
                    .Columns.Add(ch)
                Next
                For Each ch As ColumnHeader In .Columns
                    ' Width -2 sizes each column to its header text, not to its contents.
                    ch.Width = -2
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Creates new listviewgroup, adds it to the specified listview and returns it
    ''' </summary>
    ''' <param name="groupname">Name of the group</param>
    ''' <param name="lv">listview to add group to</param>
    ''' <returns>new instance of listviewgroup</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateGroup(ByVal groupname As String, ByVal lv As ListView) As ListViewGroup
        Dim lvg As New ListViewGroup(groupname, HorizontalAlignment.Left)
        With lvg
            .Name = "lvg_" & groupname
            .Header = groupname
        End With
        If lv.Groups.Item(lvg.Name) Is Nothing Then
            lv.Groups.Add(lvg)
        Else
            lvg = lv.Groups.Item(lvg.Name)
        End If
        Return lvg
    End Function    'CreateGroup
    ''' <summary>
    ''' Auto-sizes Listview columns to fit
    ''' </summary>
    ''' <param name="lv"></param>
    ''' <remarks></remarks>
    Public Shared Sub AutoSizeColumns(ByVal lv As ListView)
        For counter As Integer = 0 To lv.Columns.Count - 1
            ' HeaderSize fits each column to its header text, so long values may be cut off.
            lv.Columns(counter).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        Next
    End Sub

    ''' <summary>
    ''' Reloads listview from XML file
    ''' </summary>
    ''' <param name="lv">listview to reload</param>
    ''' <param name="tblname">name of table in XML file to use</param>
    ''' <param name="Recreategroup">TRUE if the process requires groups</param>
    ''' <remarks></remarks>
    Public Shared Sub ReloadListviewFromXML(ByVal lv As ListView, ByVal tblname As String, ByVal Recreategroup As Boolean, ByVal ds As DataSet)
        ' A table missing from ds leaves the listview unchanged.
        Dim dt As DataTable = ds.Tables.Item(tblname)
        Dim lvg As ListViewGroup = Nothing
        Dim lvi As ListViewItem
        If Not dt Is Nothing Then
            ' The group is named after the table.
            If Recreategroup = True Then
                lvg = CreateGroup(dt.TableName, lv)
            End If
            For rows As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dt.Rows(rows)
                ' These table names must match the tblname used on export. "Processes" rows get a
                ' fixed icon, and every other table needs an "icon" column.
                If tblname = "Processes" Then
                    lvi = New ListViewItem(row.Item(0).ToString, "ico_cog")
                Else
                    lvi = New ListViewItem(row.Item(0).ToString, row.Item("icon").ToString)
                End If
                With lvi
                    .UseItemStyleForSubItems = False
                    Try
                        ' The export adds "icon" as the last column, so the icon key also becomes
                        ' a trailing subitem with no header. A DBNull cell becomes an empty text.
                        For cols As Integer = 1 To dt.Columns.Count - 1
                            .SubItems.Add(row.Item(cols).ToString)
                        Next
                    Catch ex As Exception
                    End Try
                End With
                ' Grouped items are indented and placed both in the listview and in the group.
                If Recreategroup Then
                    lvi.IndentCount = 1
                    lv.Items.Add(lvi)
                    lvg.Items.Add(lvi)
                Else
                    lv.Items.Add(lvi)
                End If

            Next    'ListView.Items, ListViewItem
        End If  'dt checks
    End Sub
    ''' <summary>
    '''   Reloads Users and Groups Listview from XML file
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub ReloadUsersAndGroupsListviewFromXML(ByVal ds As DataSet)
        ' Expects ds to hold a UsersAndGroups table with user, group and icon columns.
        Dim dt As DataTable = ds.Tables.Item("UsersAndGroups")
        ' Items and groups are cleared first so a reload does not duplicate them. Groups are keyed
        ' by the group text, so rows sharing a group value share one group.
        NewMainForm.lv_UsersGroups.Items.Clear()
        NewMainForm.lv_UsersGroups.Groups.Clear()
        For Each row As DataRow In dt.Rows
            Dim lvg As ListViewGroup
            Dim groupname As String = CType(row.Item("group"), String)
            lvg = NewMainForm.lv_UsersGroups.Groups(groupname)
            If lvg Is Nothing Then
                lvg = NewMainForm.lv_UsersGroups.Groups.Add(groupname, groupname)
            End If
            Dim lvi As New ListViewItem(row.Item("user").ToString, row.Item("icon").ToString)
            lvi.IndentCount = 1
            NewMainForm.lv_UsersGroups.Items.Add(lvi)
            lvg.Items.Add(lvi)
        Next    'ds.Tables.Item("UsersAndGroups").Rows()
    End Sub

    ''' <summary>
    ''' Exports listview to an XML file
    ''' </summary>
    ''' <param name="lv">listview to export</param>
    ''' <param name="HasGroups">TRUE if the listview(s) to export need to have groups</param>
    ''' <param name="tblname">SET ONLY WHEN HasGroups = FALSE!!!</param>
    ''' <remarks></remarks>
    Public Shared Sub ExportLV2XML(ByVal lv As ListView, ByVal HasGroups As Boolean, Optional ByVal tblname As String = "")
        ' The folder is created on first export so WriteXml has a place to write.
        Dim XMLFolder As DirectoryInfo = New DirectoryInfo(My.Settings.XMLFileFolder)
        If XMLFolder.Exists = False Then
            XMLFolder.Create()
        End If
        Dim dt As DataTable = Nothing
        Dim dr As DataRow
        Dim subitem As Integer
        If HasGroups Then
            ' Each group becomes its own table named by its header, and tblname is not used.
            For Each lvg As ListViewGroup In lv.Groups
                ExportLVGroup(lv, lvg)
            Next    'ListView.Groups
        Else
            If NewMainForm.ds_AllData.Tables.Item(tblname) IsNot Nothing Then
                ' Tables.Add throws on a duplicate name, so the old table is removed first.
                ' Re-exporting then replaces the table.
                NewMainForm.ds_AllData.Tables.Remove(tblname)
            End If
            dt = NewMainForm.ds_AllData.Tables.Add(tblname)
            With dt.Columns
                For Each lvh As ColumnHeader In lv.Columns
                    .Add(lvh.Name.ToString)
                Next
                .Add("icon")
            End With
            For Each lvi As ListViewItem In lv.Items
                dr = dt.NewRow
                With dr
                    ' Subitem index maps straight to column index. An item with more subitems than
                    ' headers would overrun into "icon" and beyond.
                    For subitem = 0 To lvi.SubItems.Count - 1
                        .Item(subitem) = lvi.SubItems(subitem).Text
                    Next
                    .Item("icon") = lvi.ImageKey.ToString
                End With
                dt.Rows.Add(dr)
            Next    'ListView.Items
        End If  'HasGroups
        ' WriteXml writes every table now in ds_AllData and overwrites the whole file. Each export
        ' therefore rewrites all data collected so far for this computer.
        NewMainForm.ds_AllData.WriteXml(My.Settings.XMLFileFolder & "\comp_" & NewMainForm.ComputerBeingScanned & ".xml")
    End Sub

    ''' <summary>
    ''' Updates the DataSet and writes changes to file
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub ExportUsersAndGroupsLV(ByVal tblname As String)
        Dim dt As DataTable = Nothing
        Dim dr As DataRow
        If Not NewMainForm.ds_AllData.Tables.Item(tblname) Is Nothing Then
            NewMainForm.ds_AllData.Tables.Remove(tblname)
        End If
        dt = NewMainForm.ds_AllData.Tables.Add(tblname)
        With dt.Columns
            .Add("user")
            .Add("icon")
            .Add("group")
        End With
        For Each lvi As ListViewItem In NewMainForm.lv_UsersGroups.Items
            dr = dt.NewRow
            With dr
                .Item("user") = lvi.Text
                ' Every item must belong to a group, or Group is Nothing and this line throws.
                .Item("group") = lvi.Group.Header    'group
                .Item("icon") = lvi.ImageKey.ToString
            End With
            dt.Rows.Add(dr)
        Next    'ListView.Items
        NewMainForm.ds_AllData.WriteXml(My.Settings.XMLFileFolder & "\comp_" & NewMainForm.ComputerBeingScanned & ".xml")
    End Sub
    ''' <summary>
    ''' Creates a table and stores Listview for grouped items
    ''' </summary>
    ''' <param name="lv">Listview to export</param>
    ''' <param name="lvg">ListviewGroup to loop items of</param>
    ''' <remarks></remarks>
    Private Shared Sub ExportLVGroup(ByVal lv As ListView, ByVal lvg As ListViewGroup)
        ' Tables.Add throws on a duplicate name, so the old table is removed first.
        If NewMainForm.ds_AllData.Tables.Contains(lvg.Header) Then NewMainForm.ds_AllData.Tables.Remove(lvg.Header)
        Dim dt As DataTable = NewMainForm.ds_AllData.Tables.Add(lvg.Header)
        Dim dr As DataRow
        With dt.Columns
            For Each lvh As ColumnHeader In lv.Columns
                .Add(lvh.Name.ToString)
            Next
            .Add("icon")
        End With
        ' Only cells 0 to 2 are filled. With a two-column listview such as the summary, index 2 is
        ' the "icon" column. A missing subitem just leaves its cell empty.
        For Each lvi As ListViewItem In lvg.Items
            dr = dt.NewRow
            With dr
                Try
                    .Item(1) = lvi.SubItems(1).Text
                Catch ex As Exception
                End Try
                Try
                    .Item(0) = lvi.Text
                Catch ex As Exception
                End Try
                Try
                    .Item(2) = lvi.ImageKey.ToString
                Catch ex As Exception
                End Try
            End With
            dt.Rows.Add(dr)
        Next    'ListView.Items
    End Sub

    ''' <summary>
    ''' Makes a listing of all XML files
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub GetXMLFiles()
        Dim XMLFolder As New DirectoryInfo(My.Settings.XMLFileFolder)
        With XMLFolder
            If .Exists = False Then
                .Create()
            ' If the folder was just created or is empty, lv_XML is not cleared and keeps whatever
            ' it showed before.
            ElseIf .GetFiles.Length > 0 Then
                NewMainForm.lv_XML.Items.Clear()
                Dim Headers_xml() As String = {"Máquina", "Última Atualização", "Caminho"}
                If NewMainForm.lv_XML.Columns.Count = 0 Then
                    AddColumnHeaders(Headers_xml, NewMainForm.lv_XML)
                End If
                For Each FI As FileInfo In .GetFiles()
                    ' Both checks are case-sensitive, so a file ending in ".XML" is not listed.
                    If FI.Extension = ".xml" AndAlso FI.Name.StartsWith("comp") Then
                        ' Substring(5) drops the "comp_" prefix, so comp_PC01.xml lists as PC01. A
                        ' matching name shorter than five characters, such as comp.xml, makes
                        ' Substring throw.
                        Dim lvi As New ListViewItem(System.IO.Path.GetFileNameWithoutExtension(FI.FullName).Substring(5), "ico_xml")
                        With lvi
                            .UseItemStyleForSubItems = False
                            ' Tag carries the full path of the saved scan for this row.
                            .Tag = FI.FullName
                            .SubItems.Add(FI.LastWriteTime.ToString)
                            .SubItems.Add(FI.FullName)
                        End With
                        NewMainForm.lv_XML.Items.Add(lvi)
                    End If
                Next
            End If
        End With
        AutoSizeColumns(NewMainForm.lv_XML)
    End Sub
#End Region
#Region "Favoritos"
    Public Shared Sub GetFavourites()
        Dim regKeyHkcu As RegistryKey = Nothing
        Dim favouritesKey As RegistryKey = Nothing
        Dim ex As Exception
        ' Favourites live under HKEY_CURRENT_USER, so each Windows user has their own list.
        regKeyHkcu = Registry.CurrentUser
        Try
            favouritesKey = regKeyHkcu.OpenSubKey("Software\\Prirator Control\\Favourites")
        Catch ex
        End Try
        NewMainForm.lv_Favourites.Items.Clear()
        ' Each value name under the key is one favourite machine, and the value data is not read.
        ' A missing key, an unreadable key or a key with no values leads to CreateSubKey.
        ' CreateSubKey also opens an existing key.
        If Not favouritesKey Is Nothing AndAlso favouritesKey.GetValueNames.Length > 0 Then
            If NewMainForm.lv_Favourites.Columns.Count = 0 Then
                Dim Headers_Fav() As String = {"Máquina"}
                AddColumnHeaders(Headers_Fav, NewMainForm.lv_Favourites)
            End If
            For Each name As String In favouritesKey.GetValueNames()
                AddListViewItem(NewMainForm.lv_Favourites, "ico_computer", name, String.Empty)
            Next
        Else
            regKeyHkcu.CreateSubKey("Software\\Prirator Control\\Favourites").Close()
        End If
        If favouritesKey IsNot Nothing Then favouritesKey.Close()
        regKeyHkcu = Nothing
    End Sub
#End Region
#Region "Misc"
    Public Shared Sub ClearAllListViews()
        With NewMainForm
            .lv_Summary.Items.Clear()
            ' ListView.Clear removes columns as well as items, but not groups. The summary uses
            ' Items.Clear so its headers stay.
            .lv_Codecs.Clear()
            .lv_Disks.Clear()
            .lv_Env.Clear()
            .lv_Processes.Clear()
            .lv_Services.Clear()
            .lv_Software.Clear()
            .lv_Updates.Clear()
            .lv_UsersGroups.Clear()
            .lv_Startup.Clear()
        End With
    End Sub
#End Region
End Class
