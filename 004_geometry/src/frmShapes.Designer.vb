<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShapes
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
        Me.picCanvas = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtX = New geometry.TextBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtY = New geometry.TextBoxEx()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.cboStyle = New System.Windows.Forms.ComboBox()
        Me.Dimensions1 = New geometry.dimensions()
        Me.picDiagram = New System.Windows.Forms.PictureBox()
        Me.txtArea = New System.Windows.Forms.TextBox()
        CType(Me.picCanvas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDiagram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picCanvas
        '
        Me.picCanvas.BackColor = System.Drawing.Color.White
        Me.picCanvas.Location = New System.Drawing.Point(12, 12)
        Me.picCanvas.Name = "picCanvas"
        Me.picCanvas.Size = New System.Drawing.Size(592, 450)
        Me.picCanvas.TabIndex = 0
        Me.picCanvas.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(616, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "X:"
        '
        'txtX
        '
        Me.txtX.allowNegative = False
        Me.txtX.enterTabbing = True
        Me.txtX.Location = New System.Drawing.Point(636, 12)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(50, 20)
        Me.txtX.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(696, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Y:"
        '
        'txtY
        '
        Me.txtY.allowNegative = False
        Me.txtY.enterTabbing = True
        Me.txtY.Location = New System.Drawing.Point(716, 12)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(50, 20)
        Me.txtY.TabIndex = 4
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(776, 10)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(616, 41)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnCalculate.TabIndex = 6
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(697, 41)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 7
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'cboStyle
        '
        Me.cboStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStyle.FormattingEnabled = True
        Me.cboStyle.Items.AddRange(New Object() {"sequential", "pentagram", "hexagram"})
        Me.cboStyle.Location = New System.Drawing.Point(778, 42)
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.Size = New System.Drawing.Size(127, 21)
        Me.cboStyle.TabIndex = 8
        '
        'Dimensions1
        '
        Me.Dimensions1.Location = New System.Drawing.Point(616, 70)
        Me.Dimensions1.Name = "Dimensions1"
        Me.Dimensions1.Size = New System.Drawing.Size(174, 258)
        Me.Dimensions1.TabIndex = 9
        '
        'picDiagram
        '
        Me.picDiagram.BackColor = System.Drawing.Color.White
        Me.picDiagram.Location = New System.Drawing.Point(796, 70)
        Me.picDiagram.Name = "picDiagram"
        Me.picDiagram.Size = New System.Drawing.Size(109, 112)
        Me.picDiagram.TabIndex = 10
        Me.picDiagram.TabStop = False
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(616, 334)
        Me.txtArea.Multiline = True
        Me.txtArea.Name = "txtArea"
        Me.txtArea.ReadOnly = True
        Me.txtArea.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtArea.Size = New System.Drawing.Size(289, 128)
        Me.txtArea.TabIndex = 11
        '
        'frmShapes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(917, 474)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.picDiagram)
        Me.Controls.Add(Me.Dimensions1)
        Me.Controls.Add(Me.cboStyle)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtY)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtX)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picCanvas)
        Me.Name = "frmShapes"
        Me.Text = "Geometry"
        CType(Me.picCanvas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDiagram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picCanvas As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtX As geometry.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtY As geometry.TextBoxEx
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents cboStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Dimensions1 As geometry.dimensions
    Friend WithEvents picDiagram As System.Windows.Forms.PictureBox
    Friend WithEvents txtArea As System.Windows.Forms.TextBox

End Class
