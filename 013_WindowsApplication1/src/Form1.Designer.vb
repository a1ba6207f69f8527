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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Shape1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Shape2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Shape3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Shape4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Shape5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox7 = New WindowsApplication1.piece()
        Me.PictureBox6 = New WindowsApplication1.piece()
        Me.PictureBox5 = New WindowsApplication1.piece()
        Me.PictureBox4 = New WindowsApplication1.piece()
        Me.PictureBox3 = New WindowsApplication1.piece()
        Me.PictureBox2 = New WindowsApplication1.piece()
        Me.PictureBox1 = New WindowsApplication1.piece()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShapeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(866, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ShapeToolStripMenuItem
        '
        Me.ShapeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Shape1ToolStripMenuItem, Me.Shape2ToolStripMenuItem, Me.Shape3ToolStripMenuItem, Me.Shape4ToolStripMenuItem, Me.Shape5ToolStripMenuItem})
        Me.ShapeToolStripMenuItem.Name = "ShapeToolStripMenuItem"
        Me.ShapeToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.ShapeToolStripMenuItem.Text = "Shape"
        '
        'Shape1ToolStripMenuItem
        '
        Me.Shape1ToolStripMenuItem.CheckOnClick = True
        Me.Shape1ToolStripMenuItem.Name = "Shape1ToolStripMenuItem"
        Me.Shape1ToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.Shape1ToolStripMenuItem.Text = "Square"
        '
        'Shape2ToolStripMenuItem
        '
        Me.Shape2ToolStripMenuItem.CheckOnClick = True
        Me.Shape2ToolStripMenuItem.Name = "Shape2ToolStripMenuItem"
        Me.Shape2ToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.Shape2ToolStripMenuItem.Text = "Triangle"
        '
        'Shape3ToolStripMenuItem
        '
        Me.Shape3ToolStripMenuItem.CheckOnClick = True
        Me.Shape3ToolStripMenuItem.Name = "Shape3ToolStripMenuItem"
        Me.Shape3ToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.Shape3ToolStripMenuItem.Text = "Rectangle"
        '
        'Shape4ToolStripMenuItem
        '
        Me.Shape4ToolStripMenuItem.CheckOnClick = True
        Me.Shape4ToolStripMenuItem.Name = "Shape4ToolStripMenuItem"
        Me.Shape4ToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.Shape4ToolStripMenuItem.Text = "Rhombus"
        '
        'Shape5ToolStripMenuItem
        '
        Me.Shape5ToolStripMenuItem.CheckOnClick = True
        Me.Shape5ToolStripMenuItem.Name = "Shape5ToolStripMenuItem"
        Me.Shape5ToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.Shape5ToolStripMenuItem.Text = "Parallelogram"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox7.lastClicked = 0
        Me.PictureBox7.Location = New System.Drawing.Point(25, 75)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.pieceNumber = 7
        Me.PictureBox7.piecePoints = Nothing
        Me.PictureBox7.PointsTo = "SE"
        Me.PictureBox7.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox7.TabIndex = 6
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox6.lastClicked = 0
        Me.PictureBox6.Location = New System.Drawing.Point(25, 75)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.pieceNumber = 6
        Me.PictureBox6.piecePoints = Nothing
        Me.PictureBox6.PointsTo = "N"
        Me.PictureBox6.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox6.TabIndex = 5
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox5.lastClicked = 0
        Me.PictureBox5.Location = New System.Drawing.Point(25, 75)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.pieceNumber = 5
        Me.PictureBox5.piecePoints = Nothing
        Me.PictureBox5.PointsTo = Nothing
        Me.PictureBox5.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox5.TabIndex = 4
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox4.lastClicked = 0
        Me.PictureBox4.Location = New System.Drawing.Point(25, 75)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.pieceNumber = 4
        Me.PictureBox4.piecePoints = Nothing
        Me.PictureBox4.PointsTo = "W"
        Me.PictureBox4.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox4.TabIndex = 3
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox3.lastClicked = 0
        Me.PictureBox3.Location = New System.Drawing.Point(25, 75)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.pieceNumber = 3
        Me.PictureBox3.piecePoints = Nothing
        Me.PictureBox3.PointsTo = Nothing
        Me.PictureBox3.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox2.lastClicked = 0
        Me.PictureBox2.Location = New System.Drawing.Point(25, 75)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.pieceNumber = 2
        Me.PictureBox2.piecePoints = Nothing
        Me.PictureBox2.PointsTo = "S"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox1.lastClicked = 0
        Me.PictureBox1.Location = New System.Drawing.Point(25, 75)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.pieceNumber = 1
        Me.PictureBox1.piecePoints = Nothing
        Me.PictureBox1.PointsTo = "E"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 349)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "tanGram - Shapes Game"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As piece
    Friend WithEvents PictureBox2 As piece
    Friend WithEvents PictureBox3 As piece
    Friend WithEvents PictureBox4 As piece
    Friend WithEvents PictureBox5 As piece
    Friend WithEvents PictureBox6 As piece
    Friend WithEvents PictureBox7 As piece
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ShapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Shape1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Shape2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Shape3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Shape4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Shape5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
