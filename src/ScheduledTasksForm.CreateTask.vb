' Builds a scheduled task on the computer named by NewMainForm.ComputerBeingScanned from the
' values in this form. The create-button handler checks the description and command fields, then
' creates the task through ScheduledTasks. It folds the checkboxes into TaskFlags and sets the
' account, maximum run time and parameters. It then hands the task to one helper chosen by the
' selected task-type radio button. Each helper adds a trigger and sets the shared
' bln_taskConfigured field, and the task is saved and shown only when that field is True.
' GetDaysOfTheWeek fills the shared DOW field, which CreateWeeklyTask reads right after calling
' it.
Imports TaskScheduler

Partial Public Class ScheduledTasksForm
    Inherits System.Windows.Forms.Form

#Region "Form Load"
    ''' <summary>
    ''' Picks the first entry in both combo boxes so neither starts empty, and adds the two columns
    ''' that ShowTaskProperties output goes into.
    ''' </summary>
    Private Sub ScheduledTasksForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Me
            .Text = "Criar Tarefa Agendada em " & NewMainForm.ComputerBeingScanned
            .Icon = My.Resources.XManager
            .cmb_WhichDay.SelectedIndex = 0
            .cmb_WhichWeek.SelectedIndex = 0
            .lv_Output.Columns.Add("Property")
            .lv_Output.Columns.Add("Value")
        End With

        For Each col As ColumnHeader In lv_Output.Columns
            ' In a WinForms ListView a width of -2 sizes each column to fit its header text.
            col.Width = -2
        Next


    End Sub

#End Region

#Region "Create Task"

    Private Sub btn_CreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CreateTask.Click
        ' Prefixes the computer name with two backslashes, so "PC01" becomes "\\PC01" and the
        ' scheduler targets that machine.
        Dim scheduler As New ScheduledTasks(String.Concat("\\", NewMainForm.ComputerBeingScanned))
        ' Cleared on every click so a task configured by an earlier click cannot make this click
        ' save.
        bln_taskConfigured = False
        ' Either field left empty stops creation before anything is created on the remote machine.
        If String.IsNullOrEmpty(txt_Description.Text) Or String.IsNullOrEmpty(txt_CommandToRun.Text) Then
            MessageBox.Show("Você precisa entrar com algo nos campos Descrição da Tarefa E Comandos da Tarefa.", _
                            "Configuração Incompleta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txt_Description.Focus()
        Else

            Dim task As TaskScheduler.Task
            ' Any exception from creating the task or setting its command is reported as a
            ' duplicate name, and the handler returns before any options are applied.
            Try
                task = scheduler.CreateTask(txt_Description.Text)
                task.ApplicationName = txt_CommandToRun.Text
            Catch
                MessageBox.Show(String.Concat("Uma tarefa com este nome ", txt_Description.Text, " já existe em ", NewMainForm.ComputerBeingScanned))
                Return
            End Try

            ' Starts with no bits set, and each checked box ORs in one option; checking
            ' Interactive and Wake Computer gives Interactive Or SystemRequired.
            flags = New TaskFlags
            If chk_KillonIdleEnd.Checked Then
                flags = flags Or TaskFlags.KillOnIdleEnd
                bln_KillOnIdleEnd = True
            End If
            If chk_deleteifnotscheduled.Checked Then
                flags = flags Or TaskFlags.DeleteWhenDone
                bln_DeleteWhenDone = True
            End If
            If chk_NoStartOnBatteries.Checked Then
                flags = flags Or TaskFlags.DontStartIfOnBatteries
                bln_DontStartIfOnBatteries = True
            End If
            If chk_StopIfGoingToBatteries.Checked Then
                flags = flags Or TaskFlags.KillIfGoingOnBatteries
                bln_KillIfGoingOnBatteries = True
            End If
            If chk_RunOnlyInternet.Checked Then
                flags = flags Or TaskFlags.RunIfConnectedToInternet
                bln_RunIfConnectedToInternet = True
            End If
            If chk_Interactive.Checked Then
                flags = flags Or TaskFlags.Interactive
                bln_Interactive = True
            End If
            If chk_RunIfDocked.Checked Then
                flags = flags Or TaskFlags.RunOnlyIfDocked
                bln_RunOnlyIfDocked = True
            End If
            If chk_WakeComputer.Checked Then
                flags = flags Or TaskFlags.SystemRequired
                bln_SystemRequired = True
            End If
            If chk_RestartOnIdleResume.Checked Then
                flags = flags Or TaskFlags.RestartOnIdleResume
                bln_RestartOnIdleResume = True
            End If
            If chk_OnlyifIdle.Checked Then
                flags = flags Or TaskFlags.StartOnlyIfIdle
                ' The idle wait and idle deadline are set only when start-only-if-idle is chosen,
                ' and each is converted to Int16 from its numeric control.
                task.IdleWaitMinutes = Convert.ToInt16(numUD_IdleTime.Value)
                task.IdleWaitDeadlineMinutes = Convert.ToInt16(NumUD_WaitForIdle.Value)
                bln_StartOnlyIfIdle = True
            End If
            task.Flags = flags
            ' Running as system passes an empty account name with no password; otherwise the typed
            ' ID and password are used.
            If chk_RunAsSystem.Checked Then
                task.SetAccountInformation(String.Empty, Nothing)
            Else
                task.SetAccountInformation(txt_ID.Text, txt_Password.Text)
            End If
            ' Hours and minutes come from two controls with seconds fixed at zero, so 2 and 30
            ' give a limit of 02:30:00.
            task.MaxRunTime = New TimeSpan(Convert.ToInt32(NumUD_MaxHours.Value), Convert.ToInt32(NumUd_maxMinutes.Value), 0)
            If String.IsNullOrEmpty(txt_TaskParameters.Text) = False Then
                task.Parameters = txt_TaskParameters.Text
            End If

            ' The cases match the radio buttons' text exactly. A button whose text differs matches
            ' no case, so bln_taskConfigured stays False and the task is not saved.
            Select Case GetSelectedRadioButton(Me.gb_TaskType).Text
                Case "Diário"
                    CreateDailyTask(task)

                Case "Semanal"
                    CreateWeeklyTask(task)

                Case "Mensal"
                    CreateMonthlyTask(task)

                Case "Uma Vez"
                    CreateRunOnceTask(task)

            End Select
            ' If Save throws, the message is shown and the properties list is not filled.
            If bln_taskConfigured = True Then
                Try
                    task.Save()
                    scheduler.Dispose()
                Catch ex As Exception
                    ShowError(ex.Message)
                    Return
                End Try
                ShowTaskProperties(task)
            End If
        End If
    End Sub

    Private Sub CreateRunOnceTask(ByVal t As TaskScheduler.Task)

        ' Takes the day from the start-date picker and the time of day from the time picker to
        ' form a single run moment.
        t.Triggers.Add(New RunOnceTrigger(dtp_SchTaskStart.Value.Date + dtp_StartTime.Value.TimeOfDay))
        bln_taskConfigured = True
    End Sub

    Private Sub CreateDailyTask(ByVal t As TaskScheduler.Task)

        'Create trigger
        Dim trigger As New DailyTrigger(dtp_StartTime.Value.Hour, dtp_StartTime.Value.Minute, Convert.ToInt16(NumUD_DayInterval.Value))
        'we can set our start day......more obvious is that when a scheduled task
        'starts within XP it takes a beginning date which can be set here
        'if we want to start it at a later time we can
        'but our start time is defled in the run options 
        trigger.BeginDate = dtp_SchTaskStart.Value

        ' add a check to see if we have ommited an endate 
        If dtp_SchTaskEnd.Enabled = True Then
            ' The end date is applied only while its picker is enabled; otherwise the trigger gets
            ' no end date.
            trigger.EndDate = dtp_SchTaskEnd.Value
        End If
        t.Triggers.Add(trigger)
        bln_taskConfigured = True
    End Sub

    Private Sub CreateWeeklyTask(ByVal t As TaskScheduler.Task)
        ' Called for its effect on DOW; the returned value is not used.
        GetDaysOfTheWeek()
        ' DOW is zero when no day box is checked, so at least one day is required.
        If DOW > 0 Then


            t.Triggers.Add(New WeeklyTrigger(dtp_StartTime.Value.Hour, dtp_StartTime.Value.Minute, DOW, Convert.ToInt16(NumUD_WeekInterval.Value)))

            ' Sets the begin and end dates on every trigger in the task, including the weekly
            ' trigger just added.
            For Each trigger As Trigger In t.Triggers
                trigger.BeginDate = dtp_SchTaskStart.Value
                If dtp_SchTaskEnd.Enabled = True Then
                    trigger.EndDate = dtp_SchTaskEnd.Value
                End If
            Next
            bln_taskConfigured = True
        Else
            MessageBox.Show("Você precisa selecionar ao menos um dia da semana.", _
                            "Erro de Configuração", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bln_taskConfigured = False
        End If

    End Sub

    Private Function GetDaysOfTheWeek() As DaysOfTheWeek
        ' Resets DOW to zero before any days are ORed in, so days from an earlier click do not
        ' carry over; checking Monday and Friday gives Monday Or Friday.
        DOW = Nothing
        With Me
            If .cb_Mon.Checked Then
                DOW = DOW Or DaysOfTheWeek.Monday
            End If
            If .cb_Tue.Checked Then
                DOW = DOW Or DaysOfTheWeek.Tuesday
            End If
            If .Cb_Wed.Checked Then
                DOW = DOW Or DaysOfTheWeek.Wednesday
            End If
            If .cb_Thu.Checked Then
                DOW = DOW Or DaysOfTheWeek.Thursday
            End If
            If .Cb_Fri.Checked Then
                DOW = DOW Or DaysOfTheWeek.Friday
            End If
            If .Cb_Sat.Checked Then
                DOW = DOW Or DaysOfTheWeek.Saturday
            End If
            If .cb_Sun.Checked Then
                DOW = DOW Or DaysOfTheWeek.Sunday
            End If
        End With
        Return DOW
    End Function


#End Region

End Class
