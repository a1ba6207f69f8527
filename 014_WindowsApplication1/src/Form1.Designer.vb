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
    Me.components = New System.ComponentModel.Container
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
    Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.TypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.RotationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ReflectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.EnlargementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.TranslationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Translation1 = New WindowsApplication1.Translation
    Me.Rotation1 = New WindowsApplication1.Rotation
    Me.Reflection1 = New WindowsApplication1.Reflection
    Me.Enlargement1 = New WindowsApplication1.Enlargement
    Me.MenuStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'MenuStrip1
    '
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.TypeToolStripMenuItem, Me.HelpToolStripMenuItem})
    Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip1.Name = "MenuStrip1"
    Me.MenuStrip1.Size = New System.Drawing.Size(450, 24)
    Me.MenuStrip1.TabIndex = 0
    Me.MenuStrip1.Text = "MenuStrip1"
    '
    'FileToolStripMenuItem
    '
    Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
    Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
    Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
    Me.FileToolStripMenuItem.Text = "&File"
    '
    'ExitToolStripMenuItem
    '
    Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
    Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
    Me.ExitToolStripMenuItem.Text = "E&xit"
    '
    'TypeToolStripMenuItem
    '
    Me.TypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RotationToolStripMenuItem, Me.ReflectionToolStripMenuItem, Me.EnlargementToolStripMenuItem, Me.TranslationToolStripMenuItem})
    Me.TypeToolStripMenuItem.Name = "TypeToolStripMenuItem"
    Me.TypeToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
    Me.TypeToolStripMenuItem.Text = "&Type"
    '
    'RotationToolStripMenuItem
    '
    Me.RotationToolStripMenuItem.Name = "RotationToolStripMenuItem"
    Me.RotationToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
    Me.RotationToolStripMenuItem.Text = "&Rotation"
    '
    'ReflectionToolStripMenuItem
    '
    Me.ReflectionToolStripMenuItem.Name = "ReflectionToolStripMenuItem"
    Me.ReflectionToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
    Me.ReflectionToolStripMenuItem.Text = "Re&flection"
    '
    'EnlargementToolStripMenuItem
    '
    Me.EnlargementToolStripMenuItem.Name = "EnlargementToolStripMenuItem"
    Me.EnlargementToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
    Me.EnlargementToolStripMenuItem.Text = "&Enlargement"
    '
    'TranslationToolStripMenuItem
    '
    Me.TranslationToolStripMenuItem.Name = "TranslationToolStripMenuItem"
    Me.TranslationToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
    Me.TranslationToolStripMenuItem.Text = "&Translation"
    '
    'HelpToolStripMenuItem
    '
    Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
    Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
    Me.HelpToolStripMenuItem.Text = "&Help"
    '
    'ToolTip1
    '
    Me.ToolTip1.IsBalloon = True
    Me.ToolTip1.ToolTipTitle = "Hint"
    '
    'Translation1
    '
    Me.Translation1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Translation1.Location = New System.Drawing.Point(0, 24)
    Me.Translation1.Name = "Translation1"
    Me.Translation1.Size = New System.Drawing.Size(450, 500)
    Me.Translation1.TabIndex = 4
    '
    'Rotation1
    '
    Me.Rotation1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Rotation1.Location = New System.Drawing.Point(0, 24)
    Me.Rotation1.Name = "Rotation1"
    Me.Rotation1.Size = New System.Drawing.Size(450, 500)
    Me.Rotation1.TabIndex = 3
    '
    'Reflection1
    '
    Me.Reflection1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Reflection1.Location = New System.Drawing.Point(0, 24)
    Me.Reflection1.Name = "Reflection1"
    Me.Reflection1.Size = New System.Drawing.Size(450, 500)
    Me.Reflection1.TabIndex = 2
    '
    'Enlargement1
    '
    Me.Enlargement1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Enlargement1.Location = New System.Drawing.Point(0, 24)
    Me.Enlargement1.Name = "Enlargement1"
    Me.Enlargement1.Size = New System.Drawing.Size(450, 500)
    Me.Enlargement1.TabIndex = 1
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(450, 524)
    Me.Controls.Add(Me.Translation1)
    Me.Controls.Add(Me.Rotation1)
    Me.Controls.Add(Me.Reflection1)
    Me.Controls.Add(Me.Enlargement1)
    Me.Controls.Add(Me.MenuStrip1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MainMenuStrip = Me.MenuStrip1
    Me.MaximizeBox = False
    Me.Name = "Form1"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Transformations"
    Me.MenuStrip1.ResumeLayout(False)
    Me.MenuStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
  Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents TypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents RotationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ReflectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents EnlargementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents TranslationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Enlargement1 As WindowsApplication1.Enlargement
  Friend WithEvents Reflection1 As WindowsApplication1.Reflection
  Friend WithEvents Rotation1 As WindowsApplication1.Rotation
  Friend WithEvents Translation1 As WindowsApplication1.Translation
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
