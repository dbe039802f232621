<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Patrimony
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
        Me.txt_AssetTag = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_SerialNumber = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_UUID = New System.Windows.Forms.TextBox()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ASSET TAG"
        '
        'txt_AssetTag
        '
        Me.txt_AssetTag.Location = New System.Drawing.Point(110, 12)
        Me.txt_AssetTag.Name = "txt_AssetTag"
        Me.txt_AssetTag.ReadOnly = True
        Me.txt_AssetTag.Size = New System.Drawing.Size(260, 20)
        Me.txt_AssetTag.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Numero de Série"
        '
        'txt_SerialNumber
        '
        Me.txt_SerialNumber.Location = New System.Drawing.Point(110, 38)
        Me.txt_SerialNumber.Name = "txt_SerialNumber"
        Me.txt_SerialNumber.ReadOnly = True
        Me.txt_SerialNumber.Size = New System.Drawing.Size(260, 20)
        Me.txt_SerialNumber.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "UUID"
        '
        'txt_UUID
        '
        Me.txt_UUID.Location = New System.Drawing.Point(110, 64)
        Me.txt_UUID.Name = "txt_UUID"
        Me.txt_UUID.ReadOnly = True
        Me.txt_UUID.Size = New System.Drawing.Size(260, 20)
        Me.txt_UUID.TabIndex = 6
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(295, 96)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "Fechar"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'Patrimony
        '
        Me.AcceptButton = Me.btn_Close
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(384, 131)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.txt_UUID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_SerialNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_AssetTag)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Patrimony"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Patrimônio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_AssetTag As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_SerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_UUID As System.Windows.Forms.TextBox
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
