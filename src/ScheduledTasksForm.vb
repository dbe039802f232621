' Declares the controls and private state of a Windows Forms form for scheduled task settings. It
' has month and day check boxes, tab pages for idle, account and advanced options, and a list
' view. DaysOfTheWeek and TaskFlags come from the imported TaskScheduler namespace. The
' constructor builds the controls through InitializeComponent, and Dispose frees the designer's
' component container before the base form cleans up.
Imports TaskScheduler

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ScheduledTasksForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any handler declared with a Handles clause on these fields attach
    ''' automatically whenever the field is assigned. Friend access lets other code in the same
    ''' assembly reach each control directly.
    ''' </summary>
    Friend WithEvents chk_17th As System.Windows.Forms.CheckBox
    Friend WithEvents chk_15th As System.Windows.Forms.CheckBox
    Friend WithEvents chk_16th As System.Windows.Forms.CheckBox
    Friend WithEvents chk_December As System.Windows.Forms.CheckBox
    Friend WithEvents chk_November As System.Windows.Forms.CheckBox
    Friend WithEvents chk_October As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_September As System.Windows.Forms.CheckBox
    Friend WithEvents chk_August As System.Windows.Forms.CheckBox
    Friend WithEvents chk_July As System.Windows.Forms.CheckBox
    Friend WithEvents chk_June As System.Windows.Forms.CheckBox
    Friend WithEvents chk_May As System.Windows.Forms.CheckBox
    Friend WithEvents chk_April As System.Windows.Forms.CheckBox
    Friend WithEvents chk_March As System.Windows.Forms.CheckBox
    Friend WithEvents chk_February As System.Windows.Forms.CheckBox
    Friend WithEvents gb_DaysOfMonth As System.Windows.Forms.GroupBox
    Friend WithEvents chk_AllDays As System.Windows.Forms.CheckBox
    Friend WithEvents tc_TaskSettings As System.Windows.Forms.TabControl
    Friend WithEvents tp_TaskDetails As System.Windows.Forms.TabPage
    Friend WithEvents tp_IdleSettings As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown exposes Value as a Decimal, so code that reads this control, and the other
    ''' up-down controls below, must convert the value before using it as a whole-number count.
    ''' </summary>
    Friend WithEvents numUD_IdleTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumUD_WaitForIdle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NumUd_maxMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUD_MaxHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents tp_Accountsetting As System.Windows.Forms.TabPage
    Friend WithEvents chk_RunAsSystem As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt_PasswordConfirm As System.Windows.Forms.TextBox
    Friend WithEvents txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents txt_ID As System.Windows.Forms.TextBox
    Friend WithEvents tp_AdvancedSetting As System.Windows.Forms.TabPage
    Friend WithEvents chk_deleteifnotscheduled As System.Windows.Forms.CheckBox
    Friend WithEvents chk_KillonIdleEnd As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NoStartOnBatteries As System.Windows.Forms.CheckBox
    Friend WithEvents chk_StopIfGoingToBatteries As System.Windows.Forms.CheckBox
    Friend WithEvents chk_RunOnlyInternet As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Interactive As System.Windows.Forms.CheckBox
    Friend WithEvents chk_RunIfDocked As System.Windows.Forms.CheckBox
    Friend WithEvents chk_WakeComputer As System.Windows.Forms.CheckBox
    Friend WithEvents chk_RestartOnIdleResume As System.Windows.Forms.CheckBox
    Friend WithEvents chk_OnlyifIdle As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ListView shows text only after items are added to its Items collection, so anything shown
    ''' here depends on code that adds them.
    ''' </summary>
    Friend WithEvents lv_Output As System.Windows.Forms.ListView
    Friend WithEvents chk_AllMonths As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Field of the library's DaysOfTheWeek type, kept at form level so every method of the class
    ''' shares a single value.
    ''' </summary>
    Private DOW As DaysOfTheWeek
    Private flags As TaskFlags

    ''' <summary>
    ''' Starts False when the form is created; each Create sets it once the trigger is configured.
    ''' </summary>
    Private bln_taskConfigured As Boolean
    ''' <summary>
    ''' Like every Boolean field in this class, it holds False until code assigns it.
    ''' </summary>
    Private bln_DeleteWhenDone As Boolean

    'advance settings
    Private bln_DontStartIfOnBatteries As Boolean
    Private bln_KillIfGoingOnBatteries As Boolean
    Private bln_KillOnIdleEnd As Boolean
    Private bln_RunIfConnectedToInternet As Boolean
    Private bln_Interactive As Boolean
    Private bln_RunOnlyIfDocked As Boolean
    Private bln_SystemRequired As Boolean
    Private bln_RestartOnIdleResume As Boolean
    Private bln_StartOnlyIfIdle As Boolean

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor, so a breakpoint placed
    ''' inside it is not hit by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from the finalizer, and other managed objects
        ' may already be gone. The container is therefore freed only on an explicit dispose, and
        ' only if it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, even when components is Nothing, so the form's own resources and child
        ' controls are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
