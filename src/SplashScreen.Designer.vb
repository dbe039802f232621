<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class SplashScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
        Me.Pb_Splash = New System.Windows.Forms.ProgressBar()
        Me.lbl_Pleasewait = New System.Windows.Forms.Label()
        Me.lbl_Copyright = New System.Windows.Forms.Label()
        Me.lbl_AppTitle = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Pb_Splash
        '
        Me.Pb_Splash.Location = New System.Drawing.Point(63, 426)
        Me.Pb_Splash.MarqueeAnimationSpeed = 300
        Me.Pb_Splash.Maximum = 5000
        Me.Pb_Splash.Name = "Pb_Splash"
        Me.Pb_Splash.Size = New System.Drawing.Size(523, 37)
        Me.Pb_Splash.Step = 25
        Me.Pb_Splash.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.Pb_Splash.TabIndex = 1
        '
        'lbl_Pleasewait
        '
        Me.lbl_Pleasewait.AutoSize = True
        Me.lbl_Pleasewait.Enabled = False
        Me.lbl_Pleasewait.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Pleasewait.Location = New System.Drawing.Point(518, 111)
        Me.lbl_Pleasewait.Name = "lbl_Pleasewait"
        Me.lbl_Pleasewait.Size = New System.Drawing.Size(105, 13)
        Me.lbl_Pleasewait.TabIndex = 0
        Me.lbl_Pleasewait.Text = "Por favor, espere"
        Me.lbl_Pleasewait.Visible = False
        '
        'lbl_Copyright
        '
        Me.lbl_Copyright.AutoSize = True
        Me.lbl_Copyright.Enabled = False
        Me.lbl_Copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Copyright.Location = New System.Drawing.Point(524, 83)
        Me.lbl_Copyright.Name = "lbl_Copyright"
        Me.lbl_Copyright.Size = New System.Drawing.Size(36, 13)
        Me.lbl_Copyright.TabIndex = 0
        Me.lbl_Copyright.Text = "Prirator"
        Me.lbl_Copyright.Visible = False
        '
        'lbl_AppTitle
        '
        Me.lbl_AppTitle.AutoSize = True
        Me.lbl_AppTitle.Enabled = False
        Me.lbl_AppTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AppTitle.Location = New System.Drawing.Point(470, 9)
        Me.lbl_AppTitle.Name = "lbl_AppTitle"
        Me.lbl_AppTitle.Size = New System.Drawing.Size(141, 24)
        Me.lbl_AppTitle.TabIndex = 0
        Me.lbl_AppTitle.Text = "Prirator Control"
        Me.lbl_AppTitle.Visible = False
        '
        'lbl_Version
        '
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.Enabled = False
        Me.lbl_Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Version.Location = New System.Drawing.Point(528, 55)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(58, 13)
        Me.lbl_Version.TabIndex = 2
        Me.lbl_Version.Text = "Versão 1.0"
        Me.lbl_Version.Visible = False
        '
        'SplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(635, 475)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.Pb_Splash)
        Me.Controls.Add(Me.lbl_Pleasewait)
        Me.Controls.Add(Me.lbl_AppTitle)
        Me.Controls.Add(Me.lbl_Copyright)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_AppTitle As Label
    Friend WithEvents Pb_Splash As ProgressBar
    Friend WithEvents lbl_Pleasewait As Label
    Friend WithEvents lbl_Copyright As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents lbl_Version As Label
End Class
