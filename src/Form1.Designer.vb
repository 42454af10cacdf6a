<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GhostButton3 = New computer_panel.GhostButton()
        Me.GhostButton4 = New computer_panel.GhostButton()
        Me.GhostButton2 = New computer_panel.GhostButton()
        Me.ComboBox2 = New computer_panel.GhostComboBox()
        Me.GhostButton1 = New computer_panel.GhostButton()
        Me.GhostComboBox1 = New computer_panel.GhostComboBox()
        Me.GhostTheme1 = New computer_panel.GhostTheme()
        Me.SuspendLayout()
        '
        'GhostButton3
        '
        Me.GhostButton3.Color = System.Drawing.Color.Empty
        Me.GhostButton3.Colors = New computer_panel.Bloom(-1) {}
        Me.GhostButton3.Customization = ""
        Me.GhostButton3.EnableGlass = True
        Me.GhostButton3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GhostButton3.Image = Nothing
        Me.GhostButton3.Location = New System.Drawing.Point(280, 0)
        Me.GhostButton3.Name = "GhostButton3"
        Me.GhostButton3.NoRounding = False
        Me.GhostButton3.Size = New System.Drawing.Size(43, 25)
        Me.GhostButton3.TabIndex = 8
        Me.GhostButton3.Text = "x"
        Me.GhostButton3.Transparent = False
        '
        'GhostButton4
        '
        Me.GhostButton4.Color = System.Drawing.Color.Empty
        Me.GhostButton4.Colors = New computer_panel.Bloom(-1) {}
        Me.GhostButton4.Customization = ""
        Me.GhostButton4.EnableGlass = True
        Me.GhostButton4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GhostButton4.Image = Nothing
        Me.GhostButton4.Location = New System.Drawing.Point(238, 0)
        Me.GhostButton4.Name = "GhostButton4"
        Me.GhostButton4.NoRounding = False
        Me.GhostButton4.Size = New System.Drawing.Size(43, 25)
        Me.GhostButton4.TabIndex = 9
        Me.GhostButton4.Text = "_"
        Me.GhostButton4.Transparent = False
        '
        'GhostButton2
        '
        Me.GhostButton2.Color = System.Drawing.Color.Empty
        Me.GhostButton2.Colors = New computer_panel.Bloom(-1) {}
        Me.GhostButton2.Customization = ""
        Me.GhostButton2.EnableGlass = True
        Me.GhostButton2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GhostButton2.Image = Nothing
        Me.GhostButton2.Location = New System.Drawing.Point(231, 69)
        Me.GhostButton2.Name = "GhostButton2"
        Me.GhostButton2.NoRounding = False
        Me.GhostButton2.Size = New System.Drawing.Size(82, 26)
        Me.GhostButton2.TabIndex = 6
        Me.GhostButton2.Text = "Get Info"
        Me.GhostButton2.Transparent = False
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.ComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.ItemHeight = 20
        Me.ComboBox2.Items.AddRange(New Object() {"Operating System", "Processor Name", "RAM Available", "Video Card", "Video Card Memory"})
        Me.ComboBox2.Location = New System.Drawing.Point(12, 69)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(213, 26)
        Me.ComboBox2.TabIndex = 7
        '
        'GhostButton1
        '
        Me.GhostButton1.Color = System.Drawing.Color.Empty
        Me.GhostButton1.Colors = New computer_panel.Bloom(-1) {}
        Me.GhostButton1.Customization = ""
        Me.GhostButton1.EnableGlass = True
        Me.GhostButton1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.GhostButton1.Image = Nothing
        Me.GhostButton1.Location = New System.Drawing.Point(231, 110)
        Me.GhostButton1.Name = "GhostButton1"
        Me.GhostButton1.NoRounding = False
        Me.GhostButton1.Size = New System.Drawing.Size(82, 26)
        Me.GhostButton1.TabIndex = 5
        Me.GhostButton1.Text = "Get Info"
        Me.GhostButton1.Transparent = False
        '
        'GhostComboBox1
        '
        Me.GhostComboBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.GhostComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.GhostComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GhostComboBox1.FormattingEnabled = True
        Me.GhostComboBox1.ItemHeight = 20
        Me.GhostComboBox1.Location = New System.Drawing.Point(12, 110)
        Me.GhostComboBox1.Name = "GhostComboBox1"
        Me.GhostComboBox1.Size = New System.Drawing.Size(213, 26)
        Me.GhostComboBox1.TabIndex = 4
        '
        'GhostTheme1
        '
        Me.GhostTheme1.BorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.GhostTheme1.Colors = New computer_panel.Bloom(-1) {}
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
        Me.GhostTheme1.Size = New System.Drawing.Size(329, 152)
        Me.GhostTheme1.SmartBounds = True
        Me.GhostTheme1.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GhostTheme1.TabIndex = 10
        Me.GhostTheme1.Text = "ElnoFen Infinity - Computer Panel"
        Me.GhostTheme1.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.GhostTheme1.Transparent = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(329, 152)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.GhostButton2)
        Me.Controls.Add(Me.GhostButton1)
        Me.Controls.Add(Me.GhostComboBox1)
        Me.Controls.Add(Me.GhostButton4)
        Me.Controls.Add(Me.GhostButton3)
        Me.Controls.Add(Me.GhostTheme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Computer Panel"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GhostButton3 As computer_panel.GhostButton
    Friend WithEvents GhostButton4 As computer_panel.GhostButton
    Friend WithEvents GhostButton2 As computer_panel.GhostButton
    Friend WithEvents ComboBox2 As computer_panel.GhostComboBox
    Friend WithEvents GhostButton1 As computer_panel.GhostButton
    Friend WithEvents GhostComboBox1 As computer_panel.GhostComboBox
    Friend WithEvents GhostTheme1 As computer_panel.GhostTheme

End Class
