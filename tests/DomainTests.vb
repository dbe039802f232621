''' <summary>
''' The domain's OU tree, finding computers in AD (by name, by search, by the name box), the AD part
''' of a scan, local users and groups, and history restored for a computer that does not answer.
''' </summary>
Public Class DomainTests
    ''' <summary>
    ''' ESTACAO01 sits in the Financeiro OU and ESTACAO02 in the default Computers container. The
    ''' search tests rely on that split: a search started from the Financeiro OU must not reach
    ''' ESTACAO02.
    ''' </summary>
    Private Const Estacao01DN As String = "CN=ESTACAO01,OU=Financeiro,DC=exemplo,DC=local"
    Private Const Estacao02DN As String = "CN=ESTACAO02,CN=Computers,DC=exemplo,DC=local"

    ''' <summary>Shows the main form with its history folder under this run's network.</summary>
    Private Shared Function MainForm() As NewMainForm
        ' The default form instance is reused across tests. The history folder and Messages are
        ' reset after Show, so messages raised while the form loads are not counted by a test's
        ' assertions on Messages.
        Dim form As NewMainForm = XManager.My.MyProject.Forms.NewMainForm
        form.Show()
        XManager.My.Settings.XMLFileFolder = HistoryFolder
        Messages.Clear()
        Return form
    End Function

    ''' <summary>Raises a control's event as user input would (its protected On... method).</summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal onMethod As String, ByVal e As EventArgs)
        ' GetMethod looks for the exact type of e, so EventArgs.Empty finds an On...(EventArgs)
        ' method and a TreeNodeMouseClickEventArgs finds OnNodeMouseClick. When no overload
        ' matches, GetMethod returns Nothing and the Invoke throws a NullReferenceException.
        control.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    Private Shared Sub ChooseDomain(ByVal form As NewMainForm)
        ' Setting SelectedIndex in code raises SelectedIndexChanged but not
        ' SelectionChangeCommitted, which WinForms raises only for a user's choice. The commit
        ' event is therefore raised by reflection to run the handler that builds the OU tree.
        form.cmb_Domainlist.SelectedIndex = 1
        Raise(form.cmb_Domainlist, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    ''' <summary>Chooses the domain and clicks its Financeiro OU.</summary>
    Private Shared Sub OpenFinanceiro(ByVal form As NewMainForm)
        ChooseDomain(form)
        ' Single throws unless exactly one top-level node is named Financeiro, so a missing or
        ' duplicated OU fails here rather than in a later assertion.
        Click(form, form.tv_OUList.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Financeiro"))
    End Sub

    Private Shared Sub Click(ByVal form As NewMainForm, ByVal node As TreeNode)
        ' The arguments carry a single left-button click at 0,0, as a real click on the node
        ' would.
        Raise(form.tv_OUList, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>Types the answer into the next InputBox (a plain form under Mono) and presses OK.</summary>
    Private Shared Sub AnswerInputBox(ByVal answer As String)
        ' InputBox is modal, so the click that opens it does not return until the box closes. This
        ' UI-thread timer still ticks inside the modal loop, which is why the helper must be
        ' called before that click. Every 50 ms it looks for a visible form titled Procurar no AD.
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = "Procurar no AD")
                                   If box Is Nothing Then Return
                                   ' Disposing the timer first stops further ticks, so each call
                                   ' answers exactly one box; a second box needs a second call.
                                   timer.Dispose()
                                   ' Single throws unless the box has exactly one TextBox.
                                   ' Clicking its AcceptButton then closes the box with the typed
                                   ' text.
                                   box.Controls.OfType(Of TextBox)().Single().Text = answer
                                   box.AcceptButton.PerformClick()
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Puts tests/data/comp_ESTACAO02.xml in the history folder.</summary>
    Private Shared Sub PutHistoryOfEstacao02(ByVal form As NewMainForm)
        ' The source path climbs three folders from the test output folder to the tests' data
        ' folder. True overwrites a copy left by an earlier test.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "data", "comp_ESTACAO02.xml"),
                  Path.Combine(Network, "xml", "comp_ESTACAO02.xml"), True)
        ' Clearing the label means the later check of its text passes only if the program sets it
        ' again during this test.
        form.lbl_PreviousDataFound.ResetText()
    End Sub

    Private Shared Function Rows(ByVal lv As ListView) As String()
        ' Only the first two cells are kept, so a row reads like "Computador: Nome Computador |
        ' ESTACAO02". A row without a group gets no prefix.
        Return lv.Items.Cast(Of ListViewItem)().Select(Function(i) If(i.Group Is Nothing, "", i.Group.Header & ": ") & String.Join(" | ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(2).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>
    ''' Each top node's Name holds the container's DN and its Text the container's name. Clicking
    ''' Computers adds its computers as child nodes: the disabled ANTIGA03 gets its own icon and
    ''' gray text. The click also expands the node.
    ''' </summary>
    <Fact>
    Public Sub ChoosingTheDomainBuildsTheOUTreeAndClickingAnOUAddsItsComputers()
        OnUi(Sub()
                 Dim form As NewMainForm = MainForm()
                 ChooseDomain(form)
                 Assert.Equal({"Computers|CN=Computers,DC=exemplo,DC=local", "Financeiro|OU=Financeiro,DC=exemplo,DC=local"},
                              form.tv_OUList.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text & "|" & n.Name))
                 Dim computers As TreeNode = form.tv_OUList.Nodes(0)
                 Click(form, computers)
                 Assert.Equal({"ANTIGA03 ico_computerdisabled Gray", "ESTACAO02 ico_computer Black"},
                              computers.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text & " " & n.ImageKey & " " & n.ForeColor.Name))
                 Assert.True(computers.IsExpanded)
             End Sub)
    End Sub

    ''' <summary>
    ''' The scanned computer is set first so the failed lookup can be seen to leave it alone. A
    ''' found name replaces both the name and the DN. ESTACAO99 instead returns False, shows one
    ''' message and keeps ESTACAO02.
    ''' </summary>
    <Fact>
    Public Sub CheckADForMachineFindsAComputerByNameOrSaysItIsNotThere()
        OnUi(Sub()
                 Dim form As NewMainForm = MainForm()
                 form.ComputerBeingScanned = "ESTACAO01"
                 form.ComputerBeingScannedLDAPPath = Estacao01DN
                 Assert.True(Non_Form_Routines.CheckADForMachine("ESTACAO02"))
                 Assert.Equal("ESTACAO02", form.ComputerBeingScanned)
                 Assert.Equal(Estacao02DN, form.ComputerBeingScannedLDAPPath)
                 Assert.False(Non_Form_Routines.CheckADForMachine("ESTACAO99"))
                 Assert.Equal({"ESTACAO99 não foi encontrado no AD"}, Messages)
                 Assert.Equal("ESTACAO02", form.ComputerBeingScanned)
             End Sub)
    End Sub

    ''' <summary>
    ''' The test expects the scan of ESTACAO02 to fall back to the copied history file. The label
    ''' should say the data was restored, and the window title should name the computer.
    ''' </summary>
    <Fact>
    Public Sub AnUnreachableComputerShowsItsHistory()
        OnUi(Sub()
                 Dim form As NewMainForm = MainForm()
                 PutHistoryOfEstacao02(form)
                 form.ComputerBeingScanned = "ESTACAO02"
                 form.ComputerBeingScannedLDAPPath = Estacao02DN
                 form.TryMachineScan()
                 form.TryMachineScan()
                 Assert.Equal("Os dados foram restaurados do arquivo de histórico", form.lbl_PreviousDataFound.Text)
                 Assert.Equal({"Computador: Nome Computador | ESTACAO02", "Sistema Operacional: Nome do SO | Microsoft Windows 7 Professional"}, Rows(form.lv_Summary))
                 ' Shown twice, each section still has one group.
                 Assert.Equal(1, form.lv_Summary.Groups.Cast(Of ListViewGroup)().Count(Function(g) g.Header = "Computador"))
                 Assert.Equal("Prirator Control - ESTACAO02", form.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' The expected canonical name is the DN read backwards. DC=exemplo,DC=local gives
    ''' exemplo.local, then Financeiro and ESTACAO01 follow, giving
    ''' exemplo.local/Financeiro/ESTACAO01.
    ''' </summary>
    <Fact>
    Public Sub AScanShowsTheComputersActiveDirectoryAttributes()
        OnUi(Sub()
                 Dim form As NewMainForm = MainForm()
                 form.ComputerBeingScanned = "ESTACAO01"
                 form.ComputerBeingScannedLDAPPath = Estacao01DN
                 form.TryMachineScan()
                 Assert.Equal({"Diretório Ativo: Nome de Distinção | " & Estacao01DN,
                               "Diretório Ativo: Nome Canônico | exemplo.local/Financeiro/ESTACAO01",
                               "Diretório Ativo: Descrição | Estação do setor financeiro"},
                              Rows(form.lv_Summary).Where(Function(r) r.StartsWith("Diretório Ativo")).Take(3))
             End Sub)
    End Sub

    ''' <summary>
    ''' Only the computer name is set, not its DN. Rows are grouped by local group in the listed
    ''' order, with ico_group for domain groups and ico_user for accounts.
    ''' </summary>
    <Fact>
    Public Sub UsersAndGroupsListTheLocalGroupsMembers()
        OnUi(Sub()
                 Dim form As NewMainForm = MainForm()
                 form.ComputerBeingScanned = "ESTACAO01"
                 Non_Form_Routines.GetUsersAndGroups()
                 Assert.Equal({"Administradores: Administrador ico_user", "Administradores: EXEMPLO\Domain Admins ico_group",
                               "Administradores: EXEMPLO\joao ico_user", "Usuários: EXEMPLO\Domain Users ico_group",
                               "Convidados: Convidado ico_user"},
                              form.lv_UsersGroups.Items.Cast(Of ListViewItem)().Select(Function(i) i.Group.Header & ": " & i.Text & " " & i.ImageKey))
             End Sub)
    End Sub

    ''' <summary>
    ''' The OU search starts from the clicked Financeiro node, so ESTACAO02 under CN=Computers is
    ''' not found and the scanned computer stays ESTACAO01. The whole-domain search does find it,
    ''' and its scan restores the copied history.
    ''' </summary>
    <Fact>
    Public Sub SearchingFromTheOUMenuFindsOnlyComputersUnderThatOU()
        OnUi(Sub()
                 Dim form As NewMainForm = MainForm()
                 OpenFinanceiro(form)
                 PutHistoryOfEstacao02(form)
                 form.ComputerBeingScanned = "ESTACAO01"
                 AnswerInputBox("ESTACAO02")
                 form.SearchToolStripMenuItem.PerformClick()
                 Assert.Equal({"ESTACAO02 não foi encontrado no AD"}, Messages)
                 Assert.Equal("ESTACAO01", form.ComputerBeingScanned)
                 AnswerInputBox("ESTACAO02")
                 form.SearchEntireDomainToolStripMenuItem.PerformClick()
                 Assert.Equal(Estacao02DN, form.ComputerBeingScannedLDAPPath)
                 Assert.Equal("Os dados foram restaurados do arquivo de histórico", form.lbl_PreviousDataFound.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' The summary is emptied first, so the Contains check can only pass on rows from the scan that
    ''' Enter starts.
    ''' </summary>
    <Fact>
    Public Sub EnterInTheNameBoxFindsAndScansTheComputer()
        OnUi(Sub()
                 Dim form As NewMainForm = MainForm()
                 form.ComputerBeingScanned = "ESTACAO02"
                 form.ComputerBeingScannedLDAPPath = Estacao02DN
                 form.lv_Summary.Items.Clear()
                 form.txt_SingleMachine.Text = "ESTACAO01"
                 ' ChrW(Keys.Enter) is character 13, the carriage return that a real Enter press
                 ' delivers to KeyPress.
                 Raise(form.txt_SingleMachine, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
                 Assert.Equal(Estacao01DN, form.ComputerBeingScannedLDAPPath)
                 Assert.Contains("Computador: Nome Computador | ESTACAO01", Rows(form.lv_Summary))
             End Sub)
    End Sub

    ''' <summary>
    ''' The name is typed in lower case and is still found. The favourites key holds one value per
    ''' computer, named after the computer and holding its DN. The test deletes that value
    ''' afterwards so later runs start without it.
    ''' </summary>
    <Fact>
    Public Sub AComputerFoundBySearchIsAddedToTheFavouritesWithItsPath()
        OnUi(Sub()
                 Dim form As NewMainForm = MainForm()
                 OpenFinanceiro(form)
                 AnswerInputBox("estacao01")
                 form.SearchEntireDomainToolStripMenuItem.PerformClick()
                 form.AddToFavouritesToolStripMenuItem1.PerformClick()
                 Assert.Empty(Messages)
                 Using favourites = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\Prirator Control\\Favourites", True)
                     Assert.Equal(Estacao01DN, favourites.GetValue(form.ComputerBeingScanned))
                     favourites.DeleteValue(form.ComputerBeingScanned)
                 End Using
             End Sub)
    End Sub
End Class
