' Stand-in for the task scheduler library (namespace TaskScheduler). A task of a stand-in computer is the file
' computers/<NAME>/tasks/<task name>.xml, written by Save:
'   <task application="cmd.exe" parameters="/c x" account="" flags="KillOnIdleEnd, DeleteWhenDone" maxRunTime="PT2H30M" idleWait="10" idleDeadline="60">
'     <trigger type="WeeklyTrigger" hour="9" minute="30" begin="2024-05-01T00:00:00" end="2024-12-31T00:00:00" every="1" days="10" week="0" months="0" monthDays="" />
'   (end only when set; days, week, months are the enums' numbers; every = days or weeks between runs)
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Xml.Linq

Namespace TaskScheduler
    <Flags> Public Enum TaskFlags
        Interactive = 1
        DeleteWhenDone = 2
        StartOnlyIfIdle = &H10
        KillOnIdleEnd = &H20
        DontStartIfOnBatteries = &H40
        KillIfGoingOnBatteries = &H80
        RunOnlyIfDocked = &H100
        RunIfConnectedToInternet = &H400
        RestartOnIdleResume = &H800
        SystemRequired = &H1000
    End Enum

    <Flags> Public Enum DaysOfTheWeek As Short
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
    End Enum

    Public Enum WhichWeek As Short
        FirstWeek = 1
        SecondWeek = 2
        ThirdWeek = 3
        FourthWeek = 4
        LastWeek = 5
    End Enum

    <Flags> Public Enum MonthsOfTheYear As Short
        January = 1
        February = 2
        March = 4
        April = 8
        May = 16
        June = 32
        July = 64
        August = 128
        September = 256
        October = 512
        November = 1024
        December = 2048
    End Enum

    Public Class ScheduledTasks
        Implements IDisposable
        Private ReadOnly Folder As String

        ' computer: "\\NAME"; a computer that does not answer fails like an unreachable one.
        Public Sub New(computer As String)
            Dim c = StandIn.Computer.Open(computer)
            If c Is Nothing Then Throw New Runtime.InteropServices.COMException("The network path was not found.", &H80070035)
            Folder = Path.Combine(c.Folder, "tasks")
        End Sub

        Public Function GetTaskNames() As String()
            If Not Directory.Exists(Folder) Then Return {}
            Return Directory.GetFiles(Folder, "*.xml").Select(Function(f) Path.GetFileNameWithoutExtension(f)).ToArray()
        End Function

        Private Function Find(name As String) As String
            Return GetTaskNames().Where(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)).Select(Function(n) Path.Combine(Folder, n & ".xml")).FirstOrDefault()
        End Function

        Public Function CreateTask(name As String) As Task
            If Find(name) IsNot Nothing Then Throw New ArgumentException("A task named " & name & " already exists.", "name")
            Return New Task(Path.Combine(Folder, name & ".xml"))
        End Function

        ' Nothing when there is no such task.
        Public Function OpenTask(name As String) As Task
            Dim f = Find(name)
            Return If(f Is Nothing, Nothing, New Task(f, XElement.Load(f)))
        End Function

        ''' <summary>
        ''' Does nothing here, while the library releases its COM task scheduler object.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Task
        Private ReadOnly File As String
        Public Property ApplicationName As String = ""
        Public Property Parameters As String = ""
        Public Property Flags As TaskFlags
        Public Property MaxRunTime As TimeSpan
        Public Property IdleWaitMinutes As Short
        Public Property IdleWaitDeadlineMinutes As Short
        Public ReadOnly Property AccountName As String
        Public ReadOnly Property Triggers As New List(Of Trigger)

        Friend Sub New(file As String, Optional x As XElement = Nothing)
            Me.File = file
            If x Is Nothing Then Return
            ApplicationName = x.@application
            Parameters = x.@parameters
            _AccountName = x.@account
            Flags = [Enum].Parse(GetType(TaskFlags), x.@flags)
            MaxRunTime = CType(x.Attribute("maxRunTime"), TimeSpan)
            IdleWaitMinutes = x.@idleWait
            IdleWaitDeadlineMinutes = x.@idleDeadline
            Triggers.AddRange(x.<trigger>.Select(AddressOf Trigger.Load))
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileNameWithoutExtension(File)
            End Get
        End Property

        ' An empty account name runs the task as SYSTEM. The password is not kept.
        Public Sub SetAccountInformation(accountName As String, password As String)
            _AccountName = accountName
        End Sub

        ' The earliest run of any trigger after Now; Date.MinValue when none will run.
        Public ReadOnly Property NextRunTime As Date
            Get
                Return Triggers.Select(Function(t) t.NextRun(Now)).Where(Function(d) d > Date.MinValue).DefaultIfEmpty().Min()
            End Get
        End Property

        Public Sub Save()
            Directory.CreateDirectory(Path.GetDirectoryName(File))
            Dim x = <task application=<%= ApplicationName %> parameters=<%= Parameters %> account=<%= AccountName %> flags=<%= Flags.ToString() %>
                        maxRunTime=<%= MaxRunTime %> idleWait=<%= IdleWaitMinutes %> idleDeadline=<%= IdleWaitDeadlineMinutes %>>
                        <%= Triggers.Select(Function(t) t.ToXml()) %>
                    </task>
            x.Save(File)
        End Sub
    End Class

    Public MustInherit Class Trigger
        Private _begin As Date = Date.Today, _end As Date
        Public Property StartHour As Short
        Public Property StartMinute As Short
        Public ReadOnly Property HasEndDate As Boolean
        Friend Every As Short = 1, Days As DaysOfTheWeek, Week As WhichWeek, Months As MonthsOfTheYear, MonthDays As Integer() = {}

        Protected Sub New(hour As Short, minute As Short)
            StartHour = hour
            StartMinute = minute
        End Sub

        ' Dates only: the time of day is StartHour:StartMinute.
        Public Property BeginDate As Date
            Get
                Return _begin
            End Get
            Set(value As Date)
                _begin = value.Date
            End Set
        End Property

        Public Property EndDate As Date
            Get
                Return _end
            End Get
            Set(value As Date)
                _end = value.Date
                _HasEndDate = True
            End Set
        End Property

        Friend MustOverride Function RunsOn(day As Date) As Boolean

        Protected Function OnWeekday(day As Date) As Boolean
            Return (Days And (1 << day.DayOfWeek)) <> 0
        End Function

        Protected Function InMonth(day As Date) As Boolean
            Return (Months And (1 << (day.Month - 1))) <> 0
        End Function

        ' Walks the days from the begin date (or today) up to the end date, at most ten years ahead.
        Friend Function NextRun(after As Date) As Date
            Dim d = If(_begin > after.Date, _begin, after.Date)
            Do Until d > after.Date.AddYears(10) OrElse HasEndDate AndAlso d > _end
                Dim t = d.AddHours(StartHour).AddMinutes(StartMinute)
                If t > after AndAlso RunsOn(d) Then Return t
                d = d.AddDays(1)
            Loop
            Return Date.MinValue
        End Function

        Friend Function ToXml() As XElement
            Return <trigger type=<%= Me.GetType().Name %> hour=<%= StartHour %> minute=<%= StartMinute %> begin=<%= _begin.ToString("s") %> end=<%= If(HasEndDate, _end.ToString("s"), Nothing) %>
                       every=<%= Every %> days=<%= CInt(Days) %> week=<%= CInt(Week) %> months=<%= CInt(Months) %> monthDays=<%= String.Join(",", MonthDays) %>/>
        End Function

        Friend Shared Function Load(x As XElement) As Trigger
            Dim h As Short = x.@hour, m As Short = x.@minute, begin = CType(x.Attribute("begin"), Date), t As Trigger
            Select Case x.@type
                Case "DailyTrigger" : t = New DailyTrigger(h, m, x.@every)
                Case "WeeklyTrigger" : t = New WeeklyTrigger(h, m, CShort(x.@days), x.@every)
                Case "MonthlyTrigger" : t = New MonthlyTrigger(h, m, x.@monthDays.Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) CInt(s)).ToArray(), CShort(x.@months))
                Case "MonthlyDOWTrigger" : t = New MonthlyDOWTrigger(h, m, CShort(x.@days), CShort(x.@week), CShort(x.@months))
                Case Else : t = New RunOnceTrigger(begin.AddHours(h).AddMinutes(m))
            End Select
            t.BeginDate = begin
            If x.@end IsNot Nothing Then t.EndDate = CType(x.Attribute("end"), Date)
            Return t
        End Function
    End Class

    ' Every daysInterval days from the begin date.
    Public Class DailyTrigger
        Inherits Trigger
        Public Sub New(hour As Short, minutes As Short, daysInterval As Short)
            MyBase.New(hour, minutes)
            Every = daysInterval
        End Sub
        Friend Overrides Function RunsOn(day As Date) As Boolean
            Return (day - BeginDate).Days Mod Every = 0
        End Function
    End Class

    ' On the chosen weekdays of every weeksInterval-th week (weeks start on Sunday) from the begin date's week.
    Public Class WeeklyTrigger
        Inherits Trigger
        Public Sub New(hour As Short, minutes As Short, weekDays As DaysOfTheWeek, weeksInterval As Short)
            MyBase.New(hour, minutes)
            Days = weekDays
            Every = weeksInterval
        End Sub
        Friend Overrides Function RunsOn(day As Date) As Boolean
            Return OnWeekday(day) AndAlso (day - BeginDate.AddDays(-BeginDate.DayOfWeek)).Days \ 7 Mod Every = 0
        End Function
    End Class

    Public Class MonthlyTrigger
        Inherits Trigger
        Public Sub New(hour As Short, minutes As Short, daysOfMonth As Integer(), monthsOfYear As MonthsOfTheYear)
            MyBase.New(hour, minutes)
            MonthDays = daysOfMonth
            Months = monthsOfYear
        End Sub
        Friend Overrides Function RunsOn(day As Date) As Boolean
            Return InMonth(day) AndAlso MonthDays.Contains(day.Day)
        End Function
    End Class

    ' E.g. the second Tuesday, or the last Friday, of the chosen months.
    Public Class MonthlyDOWTrigger
        Inherits Trigger
        Public Sub New(hour As Short, minutes As Short, weekDays As DaysOfTheWeek, whichWeeks As WhichWeek, monthsOfYear As MonthsOfTheYear)
            MyBase.New(hour, minutes)
            Days = weekDays
            Week = whichWeeks
            Months = monthsOfYear
        End Sub
        Friend Overrides Function RunsOn(day As Date) As Boolean
            Return InMonth(day) AndAlso OnWeekday(day) AndAlso If(Week = WhichWeek.LastWeek, day.AddDays(7).Month <> day.Month, (day.Day + 6) \ 7 = Week)
        End Function
    End Class

    Public Class RunOnceTrigger
        Inherits Trigger
        Public Sub New(runDateTime As Date)
            MyBase.New(runDateTime.Hour, runDateTime.Minute)
            BeginDate = runDateTime
        End Sub
        Friend Overrides Function RunsOn(day As Date) As Boolean
            Return day = BeginDate
        End Function
    End Class
End Namespace
