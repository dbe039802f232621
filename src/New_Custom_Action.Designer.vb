<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class New_Custom_Action
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_CAName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_CACommandLine = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_Arguments = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radio_Local = New System.Windows.Forms.RadioButton()
        Me.radio_Remote = New System.Windows.Forms.RadioButton()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome"
        '
        'txt_CAName
        '
        Me.txt_CAName.Location = New System.Drawing.Point(110, 12)
        Me.txt_CAName.Name = "txt_CAName"
        Me.txt_CAName.Size = New System.Drawing.Size(300, 20)
        Me.txt_CAName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Linha de comando"
        '
        'txt_CACommandLine
        '
        Me.txt_CACommandLine.Location = New System.Drawing.Point(110, 38)
        Me.txt_CACommandLine.Name = "txt_CACommandLine"
        Me.txt_CACommandLine.Size = New System.Drawing.Size(300, 20)
        Me.txt_CACommandLine.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Argumentos"
        '
        'txt_Arguments
        '
        Me.txt_Arguments.Location = New System.Drawing.Point(110, 64)
        Me.txt_Arguments.Name = "txt_Arguments"
        Me.txt_Arguments.Size = New System.Drawing.Size(300, 20)
        Me.txt_Arguments.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radio_Local)
        Me.GroupBox1.Controls.Add(Me.radio_Remote)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(395, 45)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Executar em"
        '
        'radio_Local
        '
        Me.radio_Local.AutoSize = True
        Me.radio_Local.Checked = True
        Me.radio_Local.Location = New System.Drawing.Point(10, 19)
        Me.radio_Local.Name = "radio_Local"
        Me.radio_Local.Size = New System.Drawing.Size(51, 17)
        Me.radio_Local.TabIndex = 0
        Me.radio_Local.TabStop = True
        Me.radio_Local.Text = "Local"
        Me.radio_Local.UseVisualStyleBackColor = True
        '
        'radio_Remote
        '
        Me.radio_Remote.AutoSize = True
        Me.radio_Remote.Location = New System.Drawing.Point(95, 19)
        Me.radio_Remote.Name = "radio_Remote"
        Me.radio_Remote.Size = New System.Drawing.Size(62, 17)
        Me.radio_Remote.TabIndex = 1
        Me.radio_Remote.Text = "Remoto"
        Me.radio_Remote.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(254, 147)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 7
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(335, 147)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 8
        Me.btn_Cancel.Text = "Cancelar"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'New_Custom_Action
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(424, 182)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txt_Arguments)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_CACommandLine)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_CAName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "New_Custom_Action"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ação Personalizada"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_CAName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_CACommandLine As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Arguments As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radio_Local As System.Windows.Forms.RadioButton
    Friend WithEvents radio_Remote As System.Windows.Forms.RadioButton
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
