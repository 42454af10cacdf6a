<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.GhostTextBox1 = New computer_panel.GhostTextBox()
        Me.GhostButton1 = New computer_panel.GhostButton()
        Me.GhostButton2 = New computer_panel.GhostButton()
        Me.GhostTheme1 = New computer_panel.GhostTheme()
        Me.GhostTheme1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GhostTextBox1
        '
        Me.GhostTextBox1.Customization = "/////wAAAP8AAAD/Wlpa/w=="
        Me.GhostTextBox1.Enabled = False
        Me.GhostTextBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GhostTextBox1.Image = Nothing
        Me.GhostTextBox1.Location = New System.Drawing.Point(46, 41)
        Me.GhostTextBox1.MaxLength = 32767
        Me.GhostTextBox1.Multiline = True
        Me.GhostTextBox1.Name = "GhostTextBox1"
        Me.GhostTextBox1.NoRounding = False
        Me.GhostTextBox1.ReadOnly = True
        Me.GhostTextBox1.Size = New System.Drawing.Size(252, 87)
        Me.GhostTextBox1.TabIndex = 0
        Me.GhostTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GhostTextBox1.Transparent = True
        Me.GhostTextBox1.UseSystemPasswordChar = False
        '
        'GhostButton1
        '
        Me.GhostButton1.Color = System.Drawing.Color.Empty
        Me.GhostButton1.Colors = New computer_panel.Bloom(-1) {}
        Me.GhostButton1.Customization = ""
        Me.GhostButton1.EnableGlass = True
        Me.GhostButton1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GhostButton1.Image = Nothing
        Me.GhostButton1.Location = New System.Drawing.Point(223, 147)
        Me.GhostButton1.Name = "GhostButton1"
        Me.GhostButton1.NoRounding = False
        Me.GhostButton1.Size = New System.Drawing.Size(75, 23)
        Me.GhostButton1.TabIndex = 1
        Me.GhostButton1.Text = "Copy"
        Me.GhostButton1.Transparent = False
        '
        'GhostButton2
        '
        Me.GhostButton2.Color = System.Drawing.Color.Empty
        Me.GhostButton2.Colors = New computer_panel.Bloom(-1) {}
        Me.GhostButton2.Customization = ""
        Me.GhostButton2.EnableGlass = True
        Me.GhostButton2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GhostButton2.Image = Nothing
        Me.GhostButton2.Location = New System.Drawing.Point(46, 147)
        Me.GhostButton2.Name = "GhostButton2"
        Me.GhostButton2.NoRounding = False
        Me.GhostButton2.Size = New System.Drawing.Size(75, 23)
        Me.GhostButton2.TabIndex = 2
        Me.GhostButton2.Text = "Close"
        Me.GhostButton2.Transparent = False
        '
        'GhostTheme1
        '
        Me.GhostTheme1.BorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.GhostTheme1.Colors = New computer_panel.Bloom(-1) {}
        Me.GhostTheme1.Controls.Add(Me.GhostButton2)
        Me.GhostTheme1.Customization = ""
        Me.GhostTheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GhostTheme1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GhostTheme1.Image = Nothing
        Me.GhostTheme1.Location = New System.Drawing.Point(0, 0)
        Me.GhostTheme1.Movable = True
        Me.GhostTheme1.Name = "GhostTheme1"
        Me.GhostTheme1.NoRounding = False
        Me.GhostTheme1.ShowIcon = False
        Me.GhostTheme1.Sizable = True
        Me.GhostTheme1.Size = New System.Drawing.Size(343, 182)
        Me.GhostTheme1.SmartBounds = True
        Me.GhostTheme1.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GhostTheme1.TabIndex = 3
        Me.GhostTheme1.Text = "Computer Panel"
        Me.GhostTheme1.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.GhostTheme1.Transparent = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(343, 182)
        Me.Controls.Add(Me.GhostButton1)
        Me.Controls.Add(Me.GhostTextBox1)
        Me.Controls.Add(Me.GhostTheme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Computer Panel"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.GhostTheme1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GhostTextBox1 As computer_panel.GhostTextBox
    Friend WithEvents GhostButton1 As computer_panel.GhostButton
    Friend WithEvents GhostButton2 As computer_panel.GhostButton
    Friend WithEvents GhostTheme1 As computer_panel.GhostTheme
End Class
