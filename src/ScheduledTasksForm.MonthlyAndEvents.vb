' Turns the schedule chosen on the form into a Task Scheduler trigger and shows a task's
' properties in a list view. CreateMonthlyTask reads the monthly controls through GetMonths and
' GetDaysOfTheMonth, adds one trigger to the task it is given, and records the outcome in
' bln_taskConfigured. The event handlers keep the controls consistent with each other, so that
' only the inputs for the chosen schedule type are enabled. The handlers also keep the start and
' end date pickers in order. ShowTaskProperties clears lv_Output and fills it from the task and
' from the form's option flags.
Imports TaskScheduler

Partial Public Class ScheduledTasksForm
    Inherits System.Windows.Forms.Form

#Region " Variables "
#End Region

#Region " Controls "
#End Region

#Region " Monthly Task "
    ' This is where we deal with the tasks that run monthly.
    ' Tasks that run monthly have 3 possible iterations
    ' Picture the scene:  it's January 31, 2008......
    ' 1.  Run every January 1st and June 13th.  
    ' 2.  Run On the second Tuesday of every month.  
    ' 3.  Run on the last Friday of each month.  
    Private Sub CreateMonthlyTask(ByVal t As Task)
        'This is where we decide whether it is the non-day specific monthly task or the dow task
        Dim week As WhichWeek

        ' rb_WhichWeek selects a day-of-week pattern, such as the second Tuesday; otherwise the
        ' task uses the numbered days of the month checked in gb_DaysOfMonth.
        If rb_WhichWeek.Checked Then
            ' if this is a Day of the Week specific task ##DOW##
            ' what day of the week
            With Me
                ' The day name must match one of these texts exactly. If none matches, DOW keeps
                ' whatever value it held before this call.
                Select Case .cmb_WhichDay.Text
                    Case "Monday" : .DOW = DaysOfTheWeek.Monday
                    Case "Tuesday" : .DOW = DaysOfTheWeek.Tuesday
                    Case "Wednesday" : .DOW = DaysOfTheWeek.Wednesday
                    Case "Thursday" : .DOW = DaysOfTheWeek.Thursday
                    Case "Friday" : .DOW = DaysOfTheWeek.Friday
                    Case "Saturday" : .DOW = DaysOfTheWeek.Saturday
                    Case "Sunday" : .DOW = DaysOfTheWeek.Sunday
                End Select

                ' which week
                Select Case .cmb_WhichWeek.Text
                    ' If no Case matches, week keeps the default value of its type.
                    Case "first" : week = WhichWeek.FirstWeek
                    Case "second" : week = WhichWeek.SecondWeek
                    Case "third" : week = WhichWeek.ThirdWeek
                    Case "fourth" : week = WhichWeek.FourthWeek
                    Case "last" : week = WhichWeek.LastWeek
                End Select
            End With

            ' The run time takes only the hour and minute of dtp_StartTime. For example, "second"
            ' and "Tuesday" give WhichWeek.SecondWeek and DaysOfTheWeek.Tuesday, together with the
            ' month flags from GetMonths. This branch adds the trigger without checking that any
            ' month is selected.
            Dim mdt As New MonthlyDOWTrigger(CShort(dtp_StartTime.Value.Hour), CShort(dtp_StartTime.Value.Minute), DOW, week, GetMonths())
            mdt.BeginDate = dtp_SchTaskStart.Value.Date
            ' dtp_SchTaskEnd is enabled only while chk_EndDate is checked, so an unchecked box
            ' leaves the trigger without an end date.
            If dtp_SchTaskEnd.Enabled Then mdt.EndDate = dtp_SchTaskEnd.Value.Date
            t.Triggers.Add(mdt)

            ' bln_taskConfigured is the only way the caller learns whether a trigger was added.
            bln_taskConfigured = True
        Else 'This is for the day of the month monthly trigger

            ' get the days selected
            Dim DaysOfTheMonth() As Integer = GetDaysOfTheMonth()

            ' get the selected months
            Dim Months As MonthsOfTheYear = GetMonths()

            ' When no month box is checked, GetMonths returns the zero (Nothing) value, so this
            ' test catches an empty month selection as well as an empty day list. In that case no
            ' trigger is added.
            If DaysOfTheMonth.Length = 0 OrElse Months = Nothing Then
                MessageBox.Show("Você precisa selecionar ao menos um dia E um mês.", "Erro de Configuração", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                bln_taskConfigured = False
            Else
                ' For example, days 1 and 15 with January and June checked make one trigger that
                ' fires on both days in both months.
                Dim mt As New MonthlyTrigger(CShort(dtp_StartTime.Value.Hour), CShort(dtp_StartTime.Value.Minute), DaysOfTheMonth, Months)

                mt.BeginDate = dtp_SchTaskStart.Value.Date
                If dtp_SchTaskEnd.Enabled Then mt.EndDate = dtp_SchTaskEnd.Value.Date
                t.Triggers.Add(mt)
                bln_taskConfigured = True
            End If
        End If ' - day of month monthly task settings
    End Sub
#End Region

#Region " Template methods "
    ''' <summary>
    ''' Returns the numbers of the checked day boxes in gb_DaysOfMonth, in the order of its Controls
    ''' collection. The result is an empty array when none is checked.
    ''' </summary>
    Private Function GetDaysOfTheMonth() As Integer()
        Dim Days As New List(Of Integer)()
        For Each ctl As Control In gb_DaysOfMonth.Controls
            Dim cb As CheckBox = TryCast(ctl, CheckBox)
            ' Each day box's Text must convert to an integer, or CInt throws, so "Todo dia" is
            ' skipped. Two boxes with the same text add that day twice.
            If cb IsNot Nothing AndAlso cb.Checked AndAlso cb IsNot chk_AllDays Then Days.Add(CInt(cb.Text))
        Next
        ' CreateMonthlyTask treats an empty array as a configuration error.
        Return Days.ToArray()
    End Function

    ''' <summary>
    ''' Builds a flag set by ORing one MonthsOfTheYear bit for each checked month box.
    ''' </summary>
    Private Function GetMonths() As MonthsOfTheYear
        Dim Months As MonthsOfTheYear = Nothing
        With Me
            ' Starting from zero, checking January and March gives January Or March. With nothing
            ' checked, the result stays zero.
            If .chk_January.Checked Then Months = Months Or MonthsOfTheYear.January
            If .chk_February.Checked Then Months = Months Or MonthsOfTheYear.February
            If .chk_March.Checked Then Months = Months Or MonthsOfTheYear.March
            If .chk_April.Checked Then Months = Months Or MonthsOfTheYear.April
            If .chk_May.Checked Then Months = Months Or MonthsOfTheYear.May
            If .chk_June.Checked Then Months = Months Or MonthsOfTheYear.June
            If .chk_July.Checked Then Months = Months Or MonthsOfTheYear.July
            If .chk_August.Checked Then Months = Months Or MonthsOfTheYear.August
            If .Chk_September.Checked Then Months = Months Or MonthsOfTheYear.September
            If .chk_October.Checked Then Months = Months Or MonthsOfTheYear.October
            If .chk_November.Checked Then Months = Months Or MonthsOfTheYear.November
            If .chk_December.Checked Then Months = Months Or MonthsOfTheYear.December
        End With
        ' CreateMonthlyTask compares this result with Nothing to detect that no month was chosen.
        Return Months
    End Function
#End Region

    ''' <summary>
    ''' Rebuilds lv_Output from scratch as label and value rows, then sizes the columns to fit.
    ''' </summary>
    Public Sub ShowTaskProperties(ByVal SchTask As Task)
        lv_Output.Items.Clear()
        ListViewHandler.AddListViewItem(lv_Output, "Nome: ", SchTask.Name)
        ' The command line is shown as the application name and its parameters joined by one
        ' space.
        ListViewHandler.AddListViewItem(lv_Output, "Linha de Comando: ", SchTask.ApplicationName & " " & SchTask.Parameters)
        ListViewHandler.AddListViewItem(lv_Output, "Próxima Execução: ", SchTask.NextRunTime.Date.ToLongDateString)
        ' Start to put the info away.
        '----------------------------------------------------------------------------
        ' Account Info
        ' This is going to fail miserably with remote administration ####
        Try
            ' An empty account name is shown as SYSTEM.
            If String.IsNullOrEmpty(SchTask.AccountName) Then
                ListViewHandler.AddListViewItem(lv_Output, "Executar como: ", "SYSTEM")
            Else
                ListViewHandler.AddListViewItem(lv_Output, "Executar como: ", SchTask.AccountName)
            End If
        Catch ex As Exception
            ' If reading AccountName throws, a fixed label is shown in its place, and the
            ' remaining rows are still added.
            ListViewHandler.AddListViewItem(lv_Output, "Executar como: ", "Usuário registrado")
        End Try

        '----------------------------------------------------------------------------
        ' Start/End Dates......
        For Each t As Trigger In SchTask.Triggers
            ' Each trigger adds its own start row, and adds an end row only when it has an end
            ' date. A task with several triggers therefore lists several date pairs.
            ListViewHandler.AddListViewItem(lv_Output, "Data Inicial: ", t.BeginDate.Date.ToLongDateString)
            If t.HasEndDate Then ListViewHandler.AddListViewItem(lv_Output, "Data Final: ", t.EndDate.Date.ToLongDateString)
        Next
        '----------------------------------------------------------------------------
        ' Kill on idle end? End it when the system is used?
        ListViewHandler.AddListViewItem(lv_Output, "KillOnIdleEnd", bln_KillOnIdleEnd.ToString)
        ' These flag rows, like the one just above, come from the form's own bln_ fields, not from
        ' values read back from SchTask.
        ListViewHandler.AddListViewItem(lv_Output, "DeleteWhenDone", bln_DeleteWhenDone.ToString)
        ListViewHandler.AddListViewItem(lv_Output, "Don'tStartIfOnBatteries", bln_DontStartIfOnBatteries.ToString)
        ListViewHandler.AddListViewItem(lv_Output, "KillIfGoingToBatteries", bln_KillIfGoingOnBatteries.ToString)
        ListViewHandler.AddListViewItem(lv_Output, "OnlyRunIfConnectedToInternet", bln_RunIfConnectedToInternet.ToString)
        ListViewHandler.AddListViewItem(lv_Output, "RunInteractively", bln_Interactive.ToString)
        ListViewHandler.AddListViewItem(lv_Output, "RunOnlyIfDocked", bln_RunOnlyIfDocked.ToString)
        ListViewHandler.AddListViewItem(lv_Output, "WakeSystem", bln_SystemRequired.ToString)
        ListViewHandler.AddListViewItem(lv_Output, "RestartOnIdleResume", bln_RestartOnIdleResume.ToString)
        ListViewHandler.AddListViewItem(lv_Output, "StartOnlyIfIdle", bln_StartOnlyIfIdle.ToString)
        ListViewHandler.AutoSizeColumns(lv_Output)
    End Sub

    ' A function to return the checked radio button within the Parent container
    Private Function GetSelectedRadioButton(ByVal Container As Control) As RadioButton
        ' The result stays Nothing if the container holds no checked radio button.
        Dim SelectedButton As RadioButton = Nothing
        For Each ctl As Control In Container.Controls
            Dim rb As RadioButton = TryCast(ctl, RadioButton)
            ' Only direct children are inspected, so a button nested in an inner panel is not
            ' found. If several are checked, the last one in Controls order is returned.
            If rb IsNot Nothing AndAlso rb.Checked Then
                SelectedButton = rb
            End If
        Next
        Return SelectedButton
    End Function

    ' This sub is used to enable the checkboxes in the monthly settings
    Private Sub EnableOrDisableCheckBoxes(ByVal container As Control, ByVal enabled As Boolean)
        ' Only direct CheckBox children of the container change; other controls and nested boxes
        ' are left as they are.
        For Each ctl As Control In container.Controls
            Dim chkBox As CheckBox = TryCast(ctl, CheckBox)
            If chkBox IsNot Nothing Then chkBox.Enabled = enabled
        Next
    End Sub

#Region " Form Events "

    Private Sub StartTime_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_StartTime.MouseHover
        ToolTip1.Show("Configura o horário inicial da tarefa.", dtp_StartTime)
    End Sub

    Private Sub CommandToRun_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolTip1.Show("Selecione a tarefa a ser executada (clique no botão de navegação para procurar o arquivo).", txt_CommandToRun)
    End Sub

    Private Sub btn_TaskBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TaskBrowse.Click
        ' The dialog starts at the C$ administrative share of the computer being scanned, using a
        ' UNC path.
        OpenFileDialog1.InitialDirectory = "\\" & NewMainForm.ComputerBeingScanned & "\C$"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_CommandToRun.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub chk_EndDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_EndDate.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        ' The end picker's Enabled state doubles as the "has end date" switch that
        ' CreateMonthlyTask reads.
        If chk.Checked Then
            dtp_SchTaskEnd.Enabled = True
        Else
            dtp_SchTaskEnd.Enabled = False
        End If
    End Sub

    Private Sub rb_Weekly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_Weekly.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)

        ' The interval box and the weekday boxes are enabled only while the weekly schedule is
        ' selected.
        If rb.Checked = True Then
            NumUD_WeekInterval.Enabled = True
            EnableOrDisableCheckBoxes(gb_DaysOfWeek, True)
        Else
            EnableOrDisableCheckBoxes(gb_DaysOfWeek, False)
            'Disable the numeric ud and the checkboxes....
            NumUD_WeekInterval.Enabled = False
        End If
    End Sub

    Private Sub btn_Daily_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_Daily.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)

        If rb.Checked Then
            NumUD_DayInterval.Enabled = True
        Else
            NumUD_DayInterval.Enabled = False
        End If
    End Sub

    Private Sub rb_Monthly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_Monthly.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        With Me
            ' Choosing the monthly schedule enables both monthly sub-modes and checks
            ' rb_WhichWeek. That fires its handler, which enables the day and week combo boxes, so
            ' the day-of-week form is the default.
            If rb.Checked = True Then
                .rb_WhichWeek.Enabled = True
                .rb_WhichWeek.Checked = True
                .rb_MonthDay.Enabled = True
                .EnableOrDisableCheckBoxes(.gb_Months, True)
            Else
                .EnableOrDisableCheckBoxes(.gb_Months, False)
                ' Unchecking rb_WhichWeek here runs its handler, which disables both combo boxes.
                .rb_WhichWeek.Enabled = False
                .rb_WhichWeek.Checked = False
                .rb_MonthDay.Enabled = False
            End If
        End With
    End Sub

    Private Sub rb_MonthDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_MonthDay.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        ' The day-of-month boxes are usable only while the day-of-month mode is selected.
        If rb.Checked Then
            'Enable the checkboxes
            EnableOrDisableCheckBoxes(gb_DaysOfMonth, True)
        Else
            EnableOrDisableCheckBoxes(gb_DaysOfMonth, False)
        End If
    End Sub

    Private Sub rb_WhichWeek_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_WhichWeek.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)
        If rb.Checked Then
            cmb_WhichDay.Enabled = True
            cmb_WhichWeek.Enabled = True
        Else
            cmb_WhichDay.Enabled = False
            cmb_WhichWeek.Enabled = False
        End If
    End Sub

    Private Sub chk_AllDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDays.CheckedChanged
        Dim DayCheckBox As CheckBox = CType(sender, CheckBox)
        ' Every other box in gb_DaysOfMonth is set to match chk_AllDays. Each assignment that
        ' changes a box raises that box's own CheckedChanged event.
        For Each ctl As Control In gb_DaysOfMonth.Controls
            Dim chk As CheckBox = TryCast(ctl, CheckBox)
            If chk IsNot Nothing AndAlso chk IsNot DayCheckBox Then
                chk.Checked = DayCheckBox.Checked
            End If
        Next
    End Sub

    Private Sub chk_RunAsSystem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_RunAsSystem.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        With Me
            ' Running as SYSTEM clears and disables the credential boxes. Unchecking re-enables
            ' them but leaves them empty.
            If chk.Checked Then
                .txt_ID.Enabled = False
                .txt_Password.Enabled = False
                .txt_PasswordConfirm.Enabled = False
                .txt_ID.Text = String.Empty
                .txt_Password.Text = String.Empty
                .txt_PasswordConfirm.Text = String.Empty
            Else
                .txt_ID.Enabled = True
                .txt_Password.Enabled = True
                .txt_PasswordConfirm.Enabled = True
            End If
        End With
    End Sub

    Private Sub chk_OnlyifIdle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_OnlyifIdle.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        ' Both idle settings apply only when the task starts only if the computer is idle.
        If chk.Checked Then
            numUD_IdleTime.Enabled = True
            NumUD_WaitForIdle.Enabled = True
        Else
            numUD_IdleTime.Enabled = False
            NumUD_WaitForIdle.Enabled = False
        End If
    End Sub

    Private Sub dtp_SchTaskStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_SchTaskStart.ValueChanged
        Dim dtp As DateTimePicker = CType(sender, DateTimePicker)
        ' Together with the handler below, this keeps the start date on or before the end date:
        ' each picker bounds the other.
        dtp_SchTaskEnd.MinDate = dtp.Value
    End Sub

    Private Sub dtp_SchTaskEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_SchTaskEnd.ValueChanged
        Dim dtp As DateTimePicker = CType(sender, DateTimePicker)
        ' Moving the end date earlier lowers the latest start date that the start picker accepts.
        dtp_SchTaskStart.MaxDate = dtp.Value
    End Sub

    Private Sub chk_AllMonths_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllMonths.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        ' Every CheckBox in gb_Months is set to the state of chk_AllMonths, so GetMonths then
        ' returns either all twelve month bits or none.
        For Each ctl As Control In gb_Months.Controls
            Dim checkBox As CheckBox = TryCast(ctl, CheckBox)
            If checkBox IsNot Nothing Then
                checkBox.Checked = chk.Checked
            End If
        Next
    End Sub
#End Region
End Class
