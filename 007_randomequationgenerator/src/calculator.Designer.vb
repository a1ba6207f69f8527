<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class calculator
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.backspaceButton = New System.Windows.Forms.Button()
        Me.multiplicationButton = New System.Windows.Forms.Button()
        Me.divisionButton = New System.Windows.Forms.Button()
        Me.minusButton = New System.Windows.Forms.Button()
        Me.decimalButton = New System.Windows.Forms.Button()
        Me.displayLabel = New System.Windows.Forms.Label()
        Me.zeroButton = New System.Windows.Forms.Button()
        Me.clearButton = New System.Windows.Forms.Button()
        Me.plusButton = New System.Windows.Forms.Button()
        Me.equalsButton = New System.Windows.Forms.Button()
        Me.nineButton = New System.Windows.Forms.Button()
        Me.eightButton = New System.Windows.Forms.Button()
        Me.sevenButton = New System.Windows.Forms.Button()
        Me.sixButton = New System.Windows.Forms.Button()
        Me.fiveButton = New System.Windows.Forms.Button()
        Me.fourButton = New System.Windows.Forms.Button()
        Me.threeButton = New System.Windows.Forms.Button()
        Me.twoButton = New System.Windows.Forms.Button()
        Me.oneButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'backspaceButton
        '
        Me.backspaceButton.ForeColor = System.Drawing.Color.Red
        Me.backspaceButton.Location = New System.Drawing.Point(12, 48)
        Me.backspaceButton.Name = "backspaceButton"
        Me.backspaceButton.Size = New System.Drawing.Size(80, 31)
        Me.backspaceButton.TabIndex = 59
        Me.backspaceButton.TabStop = False
        Me.backspaceButton.Text = "Backspace"
        Me.backspaceButton.UseVisualStyleBackColor = True
        '
        'multiplicationButton
        '
        Me.multiplicationButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.multiplicationButton.ForeColor = System.Drawing.Color.Red
        Me.multiplicationButton.Location = New System.Drawing.Point(147, 126)
        Me.multiplicationButton.Margin = New System.Windows.Forms.Padding(4)
        Me.multiplicationButton.Name = "multiplicationButton"
        Me.multiplicationButton.Size = New System.Drawing.Size(35, 31)
        Me.multiplicationButton.TabIndex = 58
        Me.multiplicationButton.TabStop = False
        Me.multiplicationButton.Tag = ""
        Me.multiplicationButton.Text = "*"
        Me.multiplicationButton.UseVisualStyleBackColor = True
        '
        'divisionButton
        '
        Me.divisionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.divisionButton.ForeColor = System.Drawing.Color.Red
        Me.divisionButton.Location = New System.Drawing.Point(147, 87)
        Me.divisionButton.Margin = New System.Windows.Forms.Padding(4)
        Me.divisionButton.Name = "divisionButton"
        Me.divisionButton.Size = New System.Drawing.Size(35, 31)
        Me.divisionButton.TabIndex = 57
        Me.divisionButton.TabStop = False
        Me.divisionButton.Tag = ""
        Me.divisionButton.Text = "/"
        Me.divisionButton.UseVisualStyleBackColor = True
        '
        'minusButton
        '
        Me.minusButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.minusButton.ForeColor = System.Drawing.Color.Red
        Me.minusButton.Location = New System.Drawing.Point(147, 165)
        Me.minusButton.Margin = New System.Windows.Forms.Padding(4)
        Me.minusButton.Name = "minusButton"
        Me.minusButton.Size = New System.Drawing.Size(35, 31)
        Me.minusButton.TabIndex = 55
        Me.minusButton.TabStop = False
        Me.minusButton.Tag = ""
        Me.minusButton.Text = "-"
        Me.minusButton.UseVisualStyleBackColor = True
        '
        'decimalButton
        '
        Me.decimalButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.decimalButton.ForeColor = System.Drawing.Color.Blue
        Me.decimalButton.Location = New System.Drawing.Point(57, 203)
        Me.decimalButton.Margin = New System.Windows.Forms.Padding(4)
        Me.decimalButton.Name = "decimalButton"
        Me.decimalButton.Size = New System.Drawing.Size(35, 31)
        Me.decimalButton.TabIndex = 52
        Me.decimalButton.TabStop = False
        Me.decimalButton.Tag = ""
        Me.decimalButton.Text = "."
        Me.decimalButton.UseVisualStyleBackColor = True
        '
        'displayLabel
        '
        Me.displayLabel.BackColor = System.Drawing.Color.White
        Me.displayLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.displayLabel.Location = New System.Drawing.Point(12, 14)
        Me.displayLabel.Name = "displayLabel"
        Me.displayLabel.Size = New System.Drawing.Size(170, 26)
        Me.displayLabel.TabIndex = 41
        Me.displayLabel.Text = "0"
        Me.displayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zeroButton
        '
        Me.zeroButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zeroButton.ForeColor = System.Drawing.Color.Blue
        Me.zeroButton.Location = New System.Drawing.Point(12, 203)
        Me.zeroButton.Margin = New System.Windows.Forms.Padding(4)
        Me.zeroButton.Name = "zeroButton"
        Me.zeroButton.Size = New System.Drawing.Size(35, 31)
        Me.zeroButton.TabIndex = 51
        Me.zeroButton.TabStop = False
        Me.zeroButton.Tag = ""
        Me.zeroButton.Text = "0"
        Me.zeroButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearButton.ForeColor = System.Drawing.Color.Red
        Me.clearButton.Location = New System.Drawing.Point(102, 48)
        Me.clearButton.Margin = New System.Windows.Forms.Padding(4)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(80, 31)
        Me.clearButton.TabIndex = 54
        Me.clearButton.TabStop = False
        Me.clearButton.Text = "C"
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'plusButton
        '
        Me.plusButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plusButton.ForeColor = System.Drawing.Color.Red
        Me.plusButton.Location = New System.Drawing.Point(147, 204)
        Me.plusButton.Margin = New System.Windows.Forms.Padding(4)
        Me.plusButton.Name = "plusButton"
        Me.plusButton.Size = New System.Drawing.Size(35, 31)
        Me.plusButton.TabIndex = 56
        Me.plusButton.TabStop = False
        Me.plusButton.Tag = ""
        Me.plusButton.Text = "+"
        Me.plusButton.UseVisualStyleBackColor = True
        '
        'equalsButton
        '
        Me.equalsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.equalsButton.ForeColor = System.Drawing.Color.Red
        Me.equalsButton.Location = New System.Drawing.Point(102, 203)
        Me.equalsButton.Margin = New System.Windows.Forms.Padding(4)
        Me.equalsButton.Name = "equalsButton"
        Me.equalsButton.Size = New System.Drawing.Size(35, 31)
        Me.equalsButton.TabIndex = 53
        Me.equalsButton.TabStop = False
        Me.equalsButton.Tag = ""
        Me.equalsButton.Text = "="
        Me.equalsButton.UseVisualStyleBackColor = True
        '
        'nineButton
        '
        Me.nineButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nineButton.ForeColor = System.Drawing.Color.Blue
        Me.nineButton.Location = New System.Drawing.Point(102, 86)
        Me.nineButton.Margin = New System.Windows.Forms.Padding(4)
        Me.nineButton.Name = "nineButton"
        Me.nineButton.Size = New System.Drawing.Size(35, 31)
        Me.nineButton.TabIndex = 44
        Me.nineButton.TabStop = False
        Me.nineButton.Tag = ""
        Me.nineButton.Text = "9"
        Me.nineButton.UseVisualStyleBackColor = True
        '
        'eightButton
        '
        Me.eightButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eightButton.ForeColor = System.Drawing.Color.Blue
        Me.eightButton.Location = New System.Drawing.Point(57, 86)
        Me.eightButton.Margin = New System.Windows.Forms.Padding(4)
        Me.eightButton.Name = "eightButton"
        Me.eightButton.Size = New System.Drawing.Size(35, 31)
        Me.eightButton.TabIndex = 43
        Me.eightButton.TabStop = False
        Me.eightButton.Tag = ""
        Me.eightButton.Text = "8"
        Me.eightButton.UseVisualStyleBackColor = True
        '
        'sevenButton
        '
        Me.sevenButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sevenButton.ForeColor = System.Drawing.Color.Blue
        Me.sevenButton.Location = New System.Drawing.Point(12, 86)
        Me.sevenButton.Margin = New System.Windows.Forms.Padding(4)
        Me.sevenButton.Name = "sevenButton"
        Me.sevenButton.Size = New System.Drawing.Size(35, 31)
        Me.sevenButton.TabIndex = 42
        Me.sevenButton.TabStop = False
        Me.sevenButton.Tag = ""
        Me.sevenButton.Text = "7"
        Me.sevenButton.UseVisualStyleBackColor = True
        '
        'sixButton
        '
        Me.sixButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sixButton.ForeColor = System.Drawing.Color.Blue
        Me.sixButton.Location = New System.Drawing.Point(102, 125)
        Me.sixButton.Margin = New System.Windows.Forms.Padding(4)
        Me.sixButton.Name = "sixButton"
        Me.sixButton.Size = New System.Drawing.Size(35, 31)
        Me.sixButton.TabIndex = 47
        Me.sixButton.TabStop = False
        Me.sixButton.Tag = ""
        Me.sixButton.Text = "6"
        Me.sixButton.UseVisualStyleBackColor = True
        '
        'fiveButton
        '
        Me.fiveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fiveButton.ForeColor = System.Drawing.Color.Blue
        Me.fiveButton.Location = New System.Drawing.Point(57, 125)
        Me.fiveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.fiveButton.Name = "fiveButton"
        Me.fiveButton.Size = New System.Drawing.Size(35, 31)
        Me.fiveButton.TabIndex = 46
        Me.fiveButton.TabStop = False
        Me.fiveButton.Tag = ""
        Me.fiveButton.Text = "5"
        Me.fiveButton.UseVisualStyleBackColor = True
        '
        'fourButton
        '
        Me.fourButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fourButton.ForeColor = System.Drawing.Color.Blue
        Me.fourButton.Location = New System.Drawing.Point(12, 125)
        Me.fourButton.Margin = New System.Windows.Forms.Padding(4)
        Me.fourButton.Name = "fourButton"
        Me.fourButton.Size = New System.Drawing.Size(35, 31)
        Me.fourButton.TabIndex = 45
        Me.fourButton.TabStop = False
        Me.fourButton.Tag = ""
        Me.fourButton.Text = "4"
        Me.fourButton.UseVisualStyleBackColor = True
        '
        'threeButton
        '
        Me.threeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.threeButton.ForeColor = System.Drawing.Color.Blue
        Me.threeButton.Location = New System.Drawing.Point(102, 164)
        Me.threeButton.Margin = New System.Windows.Forms.Padding(4)
        Me.threeButton.Name = "threeButton"
        Me.threeButton.Size = New System.Drawing.Size(35, 31)
        Me.threeButton.TabIndex = 50
        Me.threeButton.TabStop = False
        Me.threeButton.Tag = ""
        Me.threeButton.Text = "3"
        Me.threeButton.UseVisualStyleBackColor = True
        '
        'twoButton
        '
        Me.twoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.twoButton.ForeColor = System.Drawing.Color.Blue
        Me.twoButton.Location = New System.Drawing.Point(57, 164)
        Me.twoButton.Margin = New System.Windows.Forms.Padding(4)
        Me.twoButton.Name = "twoButton"
        Me.twoButton.Size = New System.Drawing.Size(35, 31)
        Me.twoButton.TabIndex = 49
        Me.twoButton.TabStop = False
        Me.twoButton.Tag = ""
        Me.twoButton.Text = "2"
        Me.twoButton.UseVisualStyleBackColor = True
        '
        'oneButton
        '
        Me.oneButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oneButton.ForeColor = System.Drawing.Color.Blue
        Me.oneButton.Location = New System.Drawing.Point(12, 164)
        Me.oneButton.Margin = New System.Windows.Forms.Padding(4)
        Me.oneButton.Name = "oneButton"
        Me.oneButton.Size = New System.Drawing.Size(35, 31)
        Me.oneButton.TabIndex = 48
        Me.oneButton.TabStop = False
        Me.oneButton.Tag = ""
        Me.oneButton.Text = "1"
        Me.oneButton.UseVisualStyleBackColor = True
        '
        'calculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.backspaceButton)
        Me.Controls.Add(Me.multiplicationButton)
        Me.Controls.Add(Me.divisionButton)
        Me.Controls.Add(Me.minusButton)
        Me.Controls.Add(Me.decimalButton)
        Me.Controls.Add(Me.displayLabel)
        Me.Controls.Add(Me.zeroButton)
        Me.Controls.Add(Me.clearButton)
        Me.Controls.Add(Me.plusButton)
        Me.Controls.Add(Me.equalsButton)
        Me.Controls.Add(Me.nineButton)
        Me.Controls.Add(Me.eightButton)
        Me.Controls.Add(Me.sevenButton)
        Me.Controls.Add(Me.sixButton)
        Me.Controls.Add(Me.fiveButton)
        Me.Controls.Add(Me.fourButton)
        Me.Controls.Add(Me.threeButton)
        Me.Controls.Add(Me.twoButton)
        Me.Controls.Add(Me.oneButton)
        Me.Name = "calculator"
        Me.Size = New System.Drawing.Size(194, 246)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents backspaceButton As System.Windows.Forms.Button
    Friend WithEvents multiplicationButton As System.Windows.Forms.Button
    Friend WithEvents divisionButton As System.Windows.Forms.Button
    Friend WithEvents minusButton As System.Windows.Forms.Button
    Friend WithEvents decimalButton As System.Windows.Forms.Button
    Friend WithEvents displayLabel As System.Windows.Forms.Label
    Friend WithEvents zeroButton As System.Windows.Forms.Button
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents plusButton As System.Windows.Forms.Button
    Friend WithEvents equalsButton As System.Windows.Forms.Button
    Friend WithEvents nineButton As System.Windows.Forms.Button
    Friend WithEvents eightButton As System.Windows.Forms.Button
    Friend WithEvents sevenButton As System.Windows.Forms.Button
    Friend WithEvents sixButton As System.Windows.Forms.Button
    Friend WithEvents fiveButton As System.Windows.Forms.Button
    Friend WithEvents fourButton As System.Windows.Forms.Button
    Friend WithEvents threeButton As System.Windows.Forms.Button
    Friend WithEvents twoButton As System.Windows.Forms.Button
    Friend WithEvents oneButton As System.Windows.Forms.Button

End Class
