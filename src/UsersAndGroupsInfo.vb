' Lists the local groups of the computer being scanned through the WinNT directory provider, then
' autosizes and exports the list. Each group gets its own list-view group, with its members as
' items. GetUsersAndGroups enumerates the groups and passes each name to GetUsersFromGroup, which
' queries that group's members.
Imports System.DirectoryServices
Imports System.Globalization

Public NotInheritable Class UsersAndGroupsInfo
    Private Sub New()
        'Never used
    End Sub
    Public Shared Sub GetUsersAndGroups()
        Dim de As DirectoryEntry
        Dim de2 As DirectoryEntry
        Dim lvg As ListViewGroup

        NewMainForm.lv_UsersGroups.Update()
        NewMainForm.lv_UsersGroups.Items.Clear()
        NewMainForm.lv_UsersGroups.Groups.Clear()

        de = New DirectoryEntry("WinNT://" & NewMainForm.ComputerBeingScanned)
        Try
            ' Limits the child enumeration to Group objects, so user accounts on the computer are
            ' not listed as groups.
            de.Children.SchemaFilter.Add("Group")
            For Each de2 In de.Children
                lvg = ListViewHandler.CreateGroup(de2.Name, NewMainForm.lv_UsersGroups)
                GetUsersFromGroup(de2.Name, lvg)
                de2.Dispose()
            Next
        Finally
            If de IsNot Nothing Then
                de.Dispose()
            End If
        End Try

        AutoSizeColumns(NewMainForm.lv_UsersGroups)
        ExportUsersAndGroupsLV("UsersAndGroups")
    End Sub

    Private Shared Sub GetUsersFromGroup(ByVal group As String, ByVal lvg As ListViewGroup)
        Dim icon As String = String.Empty
        Dim user As String
        Dim groupEntry As New DirectoryEntry("WinNT://" & NewMainForm.ComputerBeingScanned & "/" & group & ",group")

        Try
            ' The members call returns native member objects; each is wrapped in a DirectoryEntry
            ' to read its name, parent and class.
            For Each member As Object In groupEntry.Invoke("members", Nothing)
                Dim de2 As New DirectoryEntry(member)
                ' A member whose container matches the scanned computer name is shown bare; any
                ' other gets its container as a prefix. For example, "Admin" under "PC01" stays
                ' "Admin", but under "CORP" it becomes "CORP\Admin".
                If de2.Parent.Name.ToUpper(CultureInfo.CurrentCulture).Equals(NewMainForm.ComputerBeingScanned) Then
                    user = de2.Name
                Else
                    user = de2.Parent.Name.ToUpper(CultureInfo.CurrentCulture) & "\" & de2.Name
                End If

                ' Any class other than GROUP, not only USER, gets the user icon.
                Select Case de2.SchemaClassName.ToUpper(CultureInfo.CurrentCulture)
                    Case "USER"
                        icon = "ico_user"
                    Case "GROUP"
                        icon = "ico_group"
                    Case Else
                        icon = "ico_user"
                End Select
                de2.Dispose()

                AddListViewItem(NewMainForm.lv_UsersGroups, icon, lvg, user)
            Next

            ' An empty group gets a placeholder row so it still appears in the list.
            If lvg.Items.Count = 0 Then
               AddListViewItem(NewMainForm.lv_UsersGroups, "ico_info", lvg, "Este grupo não possui membros")
            End If

        Finally
            If groupEntry IsNot Nothing Then
                groupEntry.Dispose()
            End If
        End Try
    End Sub
End Class
