<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageCustomActions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ManageCustomActions))
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.lv_CAItems = New System.Windows.Forms.ListView
        Me.CA_Name = New System.Windows.Forms.ColumnHeader
        Me.CA_Action = New System.Windows.Forms.ColumnHeader
        Me.CA_Arguments = New System.Windows.Forms.ColumnHeader
        Me.CA_Target = New System.Windows.Forms.ColumnHeader
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btn_NewAction = New System.Windows.Forms.ToolStripButton
        Me.btn_ChangeCA = New System.Windows.Forms.ToolStripButton
        Me.btn_DeleteCA = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(341, 321)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(422, 321)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 1
        Me.btn_Cancel.Text = "Cancelar"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'lv_CAItems
        '
        Me.lv_CAItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CA_Name, Me.CA_Action, Me.CA_Arguments, Me.CA_Target})
        Me.lv_CAItems.FullRowSelect = True
        Me.lv_CAItems.Location = New System.Drawing.Point(12, 62)
        Me.lv_CAItems.Name = "lv_CAItems"
        Me.lv_CAItems.Size = New System.Drawing.Size(485, 242)
        Me.lv_CAItems.TabIndex = 6
        Me.lv_CAItems.UseCompatibleStateImageBehavior = False
        Me.lv_CAItems.View = System.Windows.Forms.View.Details
        '
        'CA_Name
        '
        Me.CA_Name.Text = "Nome"
        '
        'CA_Action
        '
        Me.CA_Action.Text = "Nome Arquivo"
        Me.CA_Action.Width = 102
        '
        'CA_Arguments
        '
        Me.CA_Arguments.Text = "Argumentos"
        '
        'CA_Target
        '
        Me.CA_Target.Text = "Alvo"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_NewAction, Me.btn_ChangeCA, Me.btn_DeleteCA})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(517, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "FaixadeFerramenta1"
        '
        'btn_NewAction
        '
        Me.btn_NewAction.Image = CType(resources.GetObject("btn_NewAction.Image"), System.Drawing.Image)
        Me.btn_NewAction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_NewAction.Name = "btn_NewAction"
        Me.btn_NewAction.Size = New System.Drawing.Size(85, 22)
        Me.btn_NewAction.Text = "Nova Ação"
        '
        'btn_ChangeCA
        '
        Me.btn_ChangeCA.Enabled = False
        Me.btn_ChangeCA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ChangeCA.Name = "btn_ChangeCA"
        Me.btn_ChangeCA.Size = New System.Drawing.Size(76, 22)
        Me.btn_ChangeCA.Text = "Alterar Ação"
        '
        'btn_DeleteCA
        '
        Me.btn_DeleteCA.Enabled = False
        Me.btn_DeleteCA.Image = CType(resources.GetObject("btn_DeleteCA.Image"), System.Drawing.Image)
        Me.btn_DeleteCA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_DeleteCA.Name = "btn_DeleteCA"
        Me.btn_DeleteCA.Size = New System.Drawing.Size(65, 22)
        Me.btn_DeleteCA.Text = "Apagar"
        '
        'ManageCustomActions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 356)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lv_CAItems)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Name = "ManageCustomActions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gerenciar Ações Personalizadas"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents lv_CAItems As System.Windows.Forms.ListView
    Friend WithEvents CA_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents CA_Action As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_NewAction As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ChangeCA As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_DeleteCA As System.Windows.Forms.ToolStripButton
    Friend WithEvents CA_Target As System.Windows.Forms.ColumnHeader
    Friend WithEvents CA_Arguments As System.Windows.Forms.ColumnHeader
End Class
