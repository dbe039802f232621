''' <summary>
''' Management of the scanned computer ESTACAO01: the scheduled task form (saved tasks and their next
''' run), reboot through shutdown.exe and the description sync between AD and WMI.
''' </summary>
Public Class ScheduledTaskTests
    ''' <summary>
    ''' Distinguished name of ESTACAO01 in the directory. Scanned sets it as the LDAP path of the
    ''' machine being scanned, and AdDescription binds to it to read and restore the AD description.
    ''' </summary>
    Private Const Dn As String = "CN=ESTACAO01,OU=Financeiro,DC=exemplo,DC=local"
    ' A Saturday.
    Private Shared ReadOnly Start As New Date(2031, 3, 1)
    ''' <summary>The form's output list after the last Create: property → value.</summary>
    Private Listed As Dictionary(Of String, String)

    ''' <summary>
    ''' Shows the main form, points it at ESTACAO01 and runs the scan. Callers run it inside OnUi.
    ''' The name and the LDAP path are both set before TryMachineScan, so the toolbar and menu
    ''' actions the tests click afterwards act on that machine.
    ''' </summary>
    Private Shared Function Scanned() As NewMainForm
        ' My.Forms gives back the same default instance on each call until it is disposed, so
        ' successive calls share one main form.
        Dim main As NewMainForm = XManager.My.MyProject.Forms.NewMainForm
        ' The program's start sets the log folder; scans and reboots write to it.
        If XManager.My.Settings.LogFileFolder = "" Then XManager.My.Settings.LogFileFolder = Path.Combine(Network, "log")
        main.Show()
        main.ComputerBeingScanned = "ESTACAO01"
        main.ComputerBeingScannedLDAPPath = Dn
        main.TryMachineScan()
        Return main
    End Function

    ''' <summary>
    ''' Opens the form from the main toolbar, fills it as a user would (start date, time, type, then
    ''' fill), clicks Criar Tarefa and returns the task saved on ESTACAO01 (Nothing when none).
    ''' </summary>
    Private Function Create(name As String, type As String, time As TimeSpan, Optional fill As Action(Of ScheduledTasksForm) = Nothing) As TaskScheduler.Task
        ' The handler is registered before the toolbar click because that click opens the form as
        ' a dialog. The handler is what fills it and presses Criar Tarefa while it is shown.
        OnUi(Sub()
                 ManagementTests.WhenOpen(Of ScheduledTasksForm)(Sub(f)
                                                                     f.txt_Description.Text = name
                                                                     f.txt_CommandToRun.Text = "C:\Windows\system32\cmd.exe"
                                                                     ' Start is Saturday 1 March 2031, which every
                                                                     ' expected next-run date below is counted from,
                                                                     ' unless fill replaces it.
                                                                     f.dtp_SchTaskStart.Value = Start
                                                                     f.dtp_StartTime.Value = Date.Today + time
                                                                     ' Single throws unless exactly one radio button in
                                                                     ' the group has this caption. The type argument must
                                                                     ' therefore match a caption exactly.
                                                                     f.gb_TaskType.Controls.OfType(Of RadioButton)().Single(Function(r) r.Text = type).Checked = True
                                                                     ' fill runs after the defaults, so it can override
                                                                     ' any of them, such as the start date in the daily
                                                                     ' test.
                                                                     If fill IsNot Nothing Then fill(f)
                                                                     f.btn_CreateTask.PerformClick()
                                                                     ' Keys are the first column's text, trailing ": "
                                                                     ' included, as the asserts use them. When the save
                                                                     ' fails the list is empty.
                                                                     Listed = f.lv_Output.Items.Cast(Of ListViewItem)().ToDictionary(Function(i) i.Text, Function(i) i.SubItems(1).Text)
                                                                 End Sub)
                 Scanned().btn_CreateScheduledTask.PerformClick()
             End Sub)
        ' The task is read back by name from ESTACAO01's scheduler, so the asserts see what was
        ' stored rather than what the form shows.
        Return New TaskScheduler.ScheduledTasks("\\ESTACAO01").OpenTask(name)
    End Function

    ''' <summary>The form is a dialog over the main window (its Cancelar is the dialog's cancel button).</summary>
    <Fact>
    Public Sub FormOpensAsADialog()
        ' Captured inside the handler because Form.Modal is only true while the form is shown with
        ' ShowDialog.
        Dim modal As Boolean
        OnUi(Sub()
                 ManagementTests.WhenOpen(Of ScheduledTasksForm)(Sub(f)
                                                                     modal = f.Modal
                                                                     ' Pressing the cancel button closes the dialog,
                                                                     ' which lets the toolbar click return.
                                                                     f.btn_Cancel.PerformClick()
                                                                 End Sub)
                 Scanned().btn_CreateScheduledTask.PerformClick()
             End Sub)
        Assert.True(modal)
    End Sub

    <Fact>
    Public Sub RunOnceTaskIsSavedAndListedWithItsRun()
        ' Cleared so that only the messages raised by this Create are asserted empty.
        Messages.Clear()
        Dim task = Create("Backup uma vez", "Uma Vez", New TimeSpan(14, 45, 0))
        Assert.Empty(Messages)
        ' Once at 14:45 from start 1 March 2031, so the next run is 2031-03-01 14:45.
        Assert.Equal(Start.AddHours(14).AddMinutes(45), task.NextRunTime)
        Assert.Equal("C:\Windows\system32\cmd.exe", task.ApplicationName)
        Assert.Equal("Backup uma vez", Listed("Nome: "))
        ' The list shows only the date part, in long date format, not the time.
        Assert.Equal(Start.ToLongDateString(), Listed("Próxima Execução: "))
        Assert.Equal("SYSTEM", Listed("Executar como: "))
    End Sub

    <Fact>
    Public Sub DailyTaskRunsEveryChosenNumberOfDays()
        ' TimeSpan.Zero makes the start time midnight. fill moves the start date to today and sets
        ' the interval to two days.
        Dim task = Create("Limpeza diária", "Diário", TimeSpan.Zero, Sub(f)
                                                                          f.dtp_SchTaskStart.Value = Date.Today
                                                                          f.NumUD_DayInterval.Value = 2
                                                                      End Sub)
        ' Today's midnight has passed, so the next run is two days on.
        Assert.Equal(Date.Today.AddDays(2), task.NextRunTime)
    End Sub

    <Fact>
    Public Sub WeeklyTaskRunsOnTheCheckedWeekday()
        ' A first task on Monday and Wednesday, then Monday is unticked for a second one.
        Dim task = Create("Inventário semanal", "Semanal", New TimeSpan(8, 30, 0), Sub(f)
                                                                                       f.cb_Mon.Checked = True
                                                                                       f.Cb_Wed.Checked = True
                                                                                       f.txt_Description.Text = "Inventário de segunda"
                                                                                       ' This inner click saves a first task on Monday and
                                                                                       ' Wednesday. The outer click then saves "Inventário
                                                                                       ' semanal" with only Wednesday ticked.
                                                                                       f.btn_CreateTask.PerformClick()
                                                                                       f.cb_Mon.Checked = False
                                                                                       f.txt_Description.Text = "Inventário semanal"
                                                                                   End Sub)
        ' From Saturday 1 March the first Wednesday is 5 March, so 2031-03-05 08:30.
        Assert.Equal(New Date(2031, 3, 5, 8, 30, 0), task.NextRunTime)
    End Sub

    <Fact>
    Public Sub MonthlyTaskRunsOnTheChosenWeekdayOfTheWeek()
        ' In March 2031 the Tuesdays fall on the 4th and the 11th, so the second Tuesday gives 11
        ' March at 18:00.
        Dim task = Create("Relatório mensal", "Mensal", New TimeSpan(18, 0, 0), Sub(f)
                                                                                    f.cmb_WhichDay.Text = "Tuesday"
                                                                                    f.cmb_WhichWeek.Text = "second"
                                                                                End Sub)
        Assert.Equal(New Date(2031, 3, 11, 18, 0, 0), task.NextRunTime)
        ' Fridays fall on 7, 14, 21 and 28 March, so the last Friday is the 28th.
        task = Create("Relatório fim do mês", "Mensal", New TimeSpan(18, 0, 0), Sub(f)
                                                                                    f.cmb_WhichDay.Text = "Friday"
                                                                                    f.cmb_WhichWeek.Text = "last"
                                                                                End Sub)
        Assert.Equal(New Date(2031, 3, 28, 18, 0, 0), task.NextRunTime)
    End Sub

    <Fact>
    Public Sub EveryDayTicksTheDaysAndAMonthlyTaskWithItIsSaved()
        Messages.Clear()
        Dim days As CheckBox() = Nothing, months As CheckBox() = Nothing
        Dim task = Create("Todo dia do mês", "Mensal", New TimeSpan(6, 0, 0), Sub(f)
                                                                                  ' Chooses days of the month rather than a weekday of
                                                                                  ' a week. March is unticked before All days is
                                                                                  ' ticked.
                                                                                  f.rb_MonthDay.Checked = True
                                                                                  f.chk_March.Checked = False
                                                                                  f.chk_AllDays.Checked = True
                                                                                  days = f.gb_DaysOfMonth.Controls.OfType(Of CheckBox)().ToArray()
                                                                                  months = f.gb_Months.Controls.OfType(Of CheckBox)().ToArray()
                                                                              End Sub)
        ' After All days is ticked, 32 boxes in the days group count as checked.
        Assert.Equal(32, days.Count(Function(c) c.Checked))
        Assert.Equal(12, months.Count(Function(c) c.Checked))
        Assert.Empty(Messages)
        ' March is not chosen, so the first run is on 1 April.
        Assert.Equal(New Date(2031, 4, 1, 6, 0, 0), task.NextRunTime)
    End Sub

    <Fact>
    Public Sub CreateIsRefusedForATakenNameAWeekWithoutDaysAndAFailedSave()
        ' The first task is kept so that its next run can be compared after the refused second
        ' Create.
        Dim first = Create("Tarefa repetida", "Uma Vez", New TimeSpan(9, 0, 0))
        Messages.Clear()
        Create("Tarefa repetida", "Diário", New TimeSpan(10, 0, 0))
        Assert.Equal({"Uma tarefa com este nome Tarefa repetida já existe em ESTACAO01"}, Messages)
        ' The refused Create left the stored task unchanged: it keeps the 9:00 once-only run, not
        ' the 10:00 daily one.
        Assert.Equal(first.NextRunTime, New TaskScheduler.ScheduledTasks("\\ESTACAO01").OpenTask("Tarefa repetida").NextRunTime)
        Messages.Clear()
        ' A weekly task with no weekday ticked is refused and nothing is saved, so OpenTask finds
        ' no task.
        Assert.Null(Create("Semana sem dia", "Semanal", New TimeSpan(9, 0, 0)))
        Assert.Equal({"Você precisa selecionar ao menos um dia da semana."}, Messages)
        ' A folder in the way of the task's file makes the save fail: it is said, and nothing listed.
        Directory.CreateDirectory(Path.Combine(Network, "computers", "ESTACAO01", "tasks", "Sem gravação.xml"))
        Messages.Clear()
        ' One message reports the failed save, and the output list stays empty.
        Create("Sem gravação", "Uma Vez", New TimeSpan(9, 0, 0))
        Assert.Single(Messages)
        Assert.Empty(Listed)
    End Sub

    <Fact>
    Public Sub RebootReachesShutdownOnlyWhenConfirmed()
        ' Counts the shutdown lines for ESTACAO01 in the host call log, split on LF. The count
        ' taken before the clicks is the baseline.
        Dim reboots = Function() HostCalls().Split({vbLf}, StringSplitOptions.None).Count(Function(l) l.StartsWith("shutdown.exe -r -m \ESTACAO01 "))
        Dim before = reboots()
        Messages.Clear()
        ' The first confirmation is answered No and the second Yes. Both prompts appear, but only
        ' the Yes leads to a shutdown call.
        Answers.Enqueue(DialogResult.No)
        Answers.Enqueue(DialogResult.Yes)
        OnUi(Sub()
                 Dim main = Scanned()
                 main.RebootToolStripMenuItem.PerformClick()
                 main.RebootToolStripMenuItem.PerformClick()
             End Sub)
        Assert.Equal({"Tem certeza de que quer reiniciar ESTACAO01?", "Tem certeza de que quer reiniciar ESTACAO01?"}, Messages)
        ' Waits because the shutdown call may be logged after the click returns. The next assert
        ' then checks that exactly one was added.
        Assert.True(WaitFor(Function() reboots() > before))
        Assert.Equal(before + 1, reboots())
    End Sub

    Private Shared Function OsDescription() As String
        ' Reads Description from the first Win32_OperatingSystem instance in root\cimv2 of
        ' ESTACAO01.
        Return CStr(StandIn.Computer.Open("ESTACAO01").Instances("root\cimv2", "Win32_OperatingSystem")(0)("Description"))
    End Function

    Private Shared Sub SetOsDescription(value As String)
        Dim c = StandIn.Computer.Open("ESTACAO01")
        c.Instances("root\cimv2", "Win32_OperatingSystem")(0)("Description") = value
        ' Save stores the change so that later reads, and other tests, see the restored value.
        c.Save()
    End Sub

    Private Shared Function AdDescription() As DirectoryServices.DirectoryEntry
        ' A new entry on each call, so the description is read again after the menu action has
        ' written it.
        Return New DirectoryServices.DirectoryEntry("LDAP://" & Dn)
    End Function

    <Fact>
    Public Sub SyncFromAdWritesTheAdDescriptionIntoWindows()
        Dim original = OsDescription()
        Try
            ' The AD-to-local action is expected to copy the AD description into the Windows
            ' description.
            OnUi(Sub() Scanned().ADLocalToolStripMenuItem.PerformClick())
            Assert.Equal("Estação do setor financeiro", OsDescription())
        Finally
            ' Restores the Windows description even when the assert fails.
            SetOsDescription(original)
        End Try
    End Sub

    <Fact>
    Public Sub SyncToAdWritesTheWindowsDescriptionIntoAd()
        Dim original = AdDescription().Properties("description").Value
        Try
            ' The local-to-AD action is expected to copy the Windows description into AD.
            OnUi(Sub() Scanned().LocalADToolStripMenuItem.PerformClick())
            Assert.Equal("Estação do financeiro", AdDescription().Properties("description").Value)
        Finally
            Dim entry = AdDescription()
            entry.Properties("description").Value = original
            ' CommitChanges writes the restored value back to the directory. Without it, only the
            ' local entry object would change.
            entry.CommitChanges()
        End Try
    End Sub
End Class
