<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dimensions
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.side1 = New System.Windows.Forms.TextBox()
        Me.side2 = New System.Windows.Forms.TextBox()
        Me.side3 = New System.Windows.Forms.TextBox()
        Me.angle1 = New System.Windows.Forms.TextBox()
        Me.angle2 = New System.Windows.Forms.TextBox()
        Me.angle3 = New System.Windows.Forms.TextBox()
        Me.side4 = New System.Windows.Forms.TextBox()
        Me.angle4 = New System.Windows.Forms.TextBox()
        Me.side5 = New System.Windows.Forms.TextBox()
        Me.side6 = New System.Windows.Forms.TextBox()
        Me.side7 = New System.Windows.Forms.TextBox()
        Me.side8 = New System.Windows.Forms.TextBox()
        Me.side9 = New System.Windows.Forms.TextBox()
        Me.side10 = New System.Windows.Forms.TextBox()
        Me.angle5 = New System.Windows.Forms.TextBox()
        Me.angle6 = New System.Windows.Forms.TextBox()
        Me.angle7 = New System.Windows.Forms.TextBox()
        Me.angle8 = New System.Windows.Forms.TextBox()
        Me.angle10 = New System.Windows.Forms.TextBox()
        Me.angle9 = New System.Windows.Forms.TextBox()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl3, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.side1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.side2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.side3, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.angle1, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.angle2, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.angle3, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.side4, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.angle4, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.side5, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.side6, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.side7, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.side8, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.side9, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.side10, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.angle5, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.angle6, 4, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.angle7, 4, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.angle8, 4, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.angle10, 4, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.angle9, 4, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl6, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl7, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl8, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl9, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl10, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl11, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl12, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl13, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl14, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl15, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl16, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl17, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl18, 3, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl19, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl20, 3, 11)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(174, 258)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(24, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Side(cm)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(110, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Angle(°)"
        '
        'lbl1
        '
        Me.lbl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.ForeColor = System.Drawing.Color.Black
        Me.lbl1.Location = New System.Drawing.Point(3, 20)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(14, 23)
        Me.lbl1.TabIndex = 17
        Me.lbl1.Text = "A"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.ForeColor = System.Drawing.Color.Black
        Me.lbl2.Location = New System.Drawing.Point(3, 43)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(14, 23)
        Me.lbl2.TabIndex = 18
        Me.lbl2.Text = "B"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.Transparent
        Me.lbl3.ForeColor = System.Drawing.Color.Black
        Me.lbl3.Location = New System.Drawing.Point(3, 66)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(14, 23)
        Me.lbl3.TabIndex = 19
        Me.lbl3.Text = "C"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'side1
        '
        Me.side1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.side1.Location = New System.Drawing.Point(23, 23)
        Me.side1.Name = "side1"
        Me.side1.ReadOnly = True
        Me.side1.Size = New System.Drawing.Size(51, 20)
        Me.side1.TabIndex = 20
        '
        'side2
        '
        Me.side2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side2.Location = New System.Drawing.Point(23, 46)
        Me.side2.Name = "side2"
        Me.side2.ReadOnly = True
        Me.side2.Size = New System.Drawing.Size(51, 20)
        Me.side2.TabIndex = 21
        '
        'side3
        '
        Me.side3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side3.Location = New System.Drawing.Point(23, 69)
        Me.side3.Name = "side3"
        Me.side3.ReadOnly = True
        Me.side3.Size = New System.Drawing.Size(51, 20)
        Me.side3.TabIndex = 22
        '
        'angle1
        '
        Me.angle1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle1.Location = New System.Drawing.Point(110, 23)
        Me.angle1.Name = "angle1"
        Me.angle1.ReadOnly = True
        Me.angle1.Size = New System.Drawing.Size(51, 20)
        Me.angle1.TabIndex = 23
        '
        'angle2
        '
        Me.angle2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle2.Location = New System.Drawing.Point(110, 46)
        Me.angle2.Name = "angle2"
        Me.angle2.ReadOnly = True
        Me.angle2.Size = New System.Drawing.Size(51, 20)
        Me.angle2.TabIndex = 24
        '
        'angle3
        '
        Me.angle3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle3.Location = New System.Drawing.Point(110, 69)
        Me.angle3.Name = "angle3"
        Me.angle3.ReadOnly = True
        Me.angle3.Size = New System.Drawing.Size(51, 20)
        Me.angle3.TabIndex = 25
        '
        'side4
        '
        Me.side4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side4.Location = New System.Drawing.Point(23, 92)
        Me.side4.Name = "side4"
        Me.side4.ReadOnly = True
        Me.side4.Size = New System.Drawing.Size(51, 20)
        Me.side4.TabIndex = 26
        '
        'angle4
        '
        Me.angle4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle4.Location = New System.Drawing.Point(110, 92)
        Me.angle4.Name = "angle4"
        Me.angle4.ReadOnly = True
        Me.angle4.Size = New System.Drawing.Size(51, 20)
        Me.angle4.TabIndex = 27
        '
        'side5
        '
        Me.side5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side5.Location = New System.Drawing.Point(23, 115)
        Me.side5.Name = "side5"
        Me.side5.ReadOnly = True
        Me.side5.Size = New System.Drawing.Size(51, 20)
        Me.side5.TabIndex = 28
        '
        'side6
        '
        Me.side6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side6.Location = New System.Drawing.Point(23, 138)
        Me.side6.Name = "side6"
        Me.side6.ReadOnly = True
        Me.side6.Size = New System.Drawing.Size(51, 20)
        Me.side6.TabIndex = 29
        '
        'side7
        '
        Me.side7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side7.Location = New System.Drawing.Point(23, 161)
        Me.side7.Name = "side7"
        Me.side7.ReadOnly = True
        Me.side7.Size = New System.Drawing.Size(51, 20)
        Me.side7.TabIndex = 30
        '
        'side8
        '
        Me.side8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side8.Location = New System.Drawing.Point(23, 184)
        Me.side8.Name = "side8"
        Me.side8.ReadOnly = True
        Me.side8.Size = New System.Drawing.Size(51, 20)
        Me.side8.TabIndex = 31
        '
        'side9
        '
        Me.side9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side9.Location = New System.Drawing.Point(23, 207)
        Me.side9.Name = "side9"
        Me.side9.ReadOnly = True
        Me.side9.Size = New System.Drawing.Size(51, 20)
        Me.side9.TabIndex = 32
        '
        'side10
        '
        Me.side10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.side10.Location = New System.Drawing.Point(23, 230)
        Me.side10.Name = "side10"
        Me.side10.ReadOnly = True
        Me.side10.Size = New System.Drawing.Size(51, 20)
        Me.side10.TabIndex = 33
        '
        'angle5
        '
        Me.angle5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle5.Location = New System.Drawing.Point(110, 115)
        Me.angle5.Name = "angle5"
        Me.angle5.ReadOnly = True
        Me.angle5.Size = New System.Drawing.Size(51, 20)
        Me.angle5.TabIndex = 34
        '
        'angle6
        '
        Me.angle6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle6.Location = New System.Drawing.Point(110, 138)
        Me.angle6.Name = "angle6"
        Me.angle6.ReadOnly = True
        Me.angle6.Size = New System.Drawing.Size(51, 20)
        Me.angle6.TabIndex = 35
        '
        'angle7
        '
        Me.angle7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle7.Location = New System.Drawing.Point(110, 161)
        Me.angle7.Name = "angle7"
        Me.angle7.ReadOnly = True
        Me.angle7.Size = New System.Drawing.Size(51, 20)
        Me.angle7.TabIndex = 36
        '
        'angle8
        '
        Me.angle8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle8.Location = New System.Drawing.Point(110, 184)
        Me.angle8.Name = "angle8"
        Me.angle8.ReadOnly = True
        Me.angle8.Size = New System.Drawing.Size(51, 20)
        Me.angle8.TabIndex = 37
        '
        'angle10
        '
        Me.angle10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle10.Location = New System.Drawing.Point(110, 230)
        Me.angle10.Name = "angle10"
        Me.angle10.ReadOnly = True
        Me.angle10.Size = New System.Drawing.Size(51, 20)
        Me.angle10.TabIndex = 38
        '
        'angle9
        '
        Me.angle9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.angle9.Location = New System.Drawing.Point(110, 207)
        Me.angle9.Name = "angle9"
        Me.angle9.ReadOnly = True
        Me.angle9.Size = New System.Drawing.Size(51, 20)
        Me.angle9.TabIndex = 39
        '
        'lbl4
        '
        Me.lbl4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Transparent
        Me.lbl4.ForeColor = System.Drawing.Color.Black
        Me.lbl4.Location = New System.Drawing.Point(3, 89)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(14, 23)
        Me.lbl4.TabIndex = 40
        Me.lbl4.Text = "D"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl5
        '
        Me.lbl5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.Transparent
        Me.lbl5.ForeColor = System.Drawing.Color.Black
        Me.lbl5.Location = New System.Drawing.Point(3, 112)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(14, 23)
        Me.lbl5.TabIndex = 41
        Me.lbl5.Text = "E"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl6
        '
        Me.lbl6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl6.AutoSize = True
        Me.lbl6.BackColor = System.Drawing.Color.Transparent
        Me.lbl6.ForeColor = System.Drawing.Color.Black
        Me.lbl6.Location = New System.Drawing.Point(3, 135)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(14, 23)
        Me.lbl6.TabIndex = 42
        Me.lbl6.Text = "F"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl7
        '
        Me.lbl7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl7.AutoSize = True
        Me.lbl7.BackColor = System.Drawing.Color.Transparent
        Me.lbl7.ForeColor = System.Drawing.Color.Black
        Me.lbl7.Location = New System.Drawing.Point(3, 158)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(14, 23)
        Me.lbl7.TabIndex = 43
        Me.lbl7.Text = "G"
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl8
        '
        Me.lbl8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl8.AutoSize = True
        Me.lbl8.BackColor = System.Drawing.Color.Transparent
        Me.lbl8.ForeColor = System.Drawing.Color.Black
        Me.lbl8.Location = New System.Drawing.Point(3, 181)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(14, 23)
        Me.lbl8.TabIndex = 44
        Me.lbl8.Text = "H"
        Me.lbl8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl9
        '
        Me.lbl9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl9.AutoSize = True
        Me.lbl9.BackColor = System.Drawing.Color.Transparent
        Me.lbl9.ForeColor = System.Drawing.Color.Black
        Me.lbl9.Location = New System.Drawing.Point(3, 204)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(14, 23)
        Me.lbl9.TabIndex = 45
        Me.lbl9.Text = "I"
        Me.lbl9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl10
        '
        Me.lbl10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl10.AutoSize = True
        Me.lbl10.BackColor = System.Drawing.Color.Transparent
        Me.lbl10.ForeColor = System.Drawing.Color.Black
        Me.lbl10.Location = New System.Drawing.Point(3, 227)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(14, 31)
        Me.lbl10.TabIndex = 46
        Me.lbl10.Text = "J"
        Me.lbl10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl11
        '
        Me.lbl11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl11.AutoSize = True
        Me.lbl11.BackColor = System.Drawing.Color.Transparent
        Me.lbl11.ForeColor = System.Drawing.Color.Black
        Me.lbl11.Location = New System.Drawing.Point(90, 20)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(14, 23)
        Me.lbl11.TabIndex = 47
        Me.lbl11.Text = "a"
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl12
        '
        Me.lbl12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl12.AutoSize = True
        Me.lbl12.BackColor = System.Drawing.Color.Transparent
        Me.lbl12.ForeColor = System.Drawing.Color.Black
        Me.lbl12.Location = New System.Drawing.Point(90, 43)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(14, 23)
        Me.lbl12.TabIndex = 48
        Me.lbl12.Text = "b"
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl13
        '
        Me.lbl13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl13.AutoSize = True
        Me.lbl13.BackColor = System.Drawing.Color.Transparent
        Me.lbl13.ForeColor = System.Drawing.Color.Black
        Me.lbl13.Location = New System.Drawing.Point(90, 66)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(14, 23)
        Me.lbl13.TabIndex = 49
        Me.lbl13.Text = "c"
        Me.lbl13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl14
        '
        Me.lbl14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl14.AutoSize = True
        Me.lbl14.BackColor = System.Drawing.Color.Transparent
        Me.lbl14.ForeColor = System.Drawing.Color.Black
        Me.lbl14.Location = New System.Drawing.Point(90, 89)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(14, 23)
        Me.lbl14.TabIndex = 50
        Me.lbl14.Text = "d"
        Me.lbl14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl15
        '
        Me.lbl15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl15.AutoSize = True
        Me.lbl15.BackColor = System.Drawing.Color.Transparent
        Me.lbl15.ForeColor = System.Drawing.Color.Black
        Me.lbl15.Location = New System.Drawing.Point(90, 112)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(14, 23)
        Me.lbl15.TabIndex = 51
        Me.lbl15.Text = "e"
        Me.lbl15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl16
        '
        Me.lbl16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl16.AutoSize = True
        Me.lbl16.BackColor = System.Drawing.Color.Transparent
        Me.lbl16.ForeColor = System.Drawing.Color.Black
        Me.lbl16.Location = New System.Drawing.Point(90, 135)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(14, 23)
        Me.lbl16.TabIndex = 52
        Me.lbl16.Text = "f"
        Me.lbl16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl17
        '
        Me.lbl17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl17.AutoSize = True
        Me.lbl17.BackColor = System.Drawing.Color.Transparent
        Me.lbl17.ForeColor = System.Drawing.Color.Black
        Me.lbl17.Location = New System.Drawing.Point(90, 158)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(14, 23)
        Me.lbl17.TabIndex = 53
        Me.lbl17.Text = "g"
        Me.lbl17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl18
        '
        Me.lbl18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl18.AutoSize = True
        Me.lbl18.BackColor = System.Drawing.Color.Transparent
        Me.lbl18.ForeColor = System.Drawing.Color.Black
        Me.lbl18.Location = New System.Drawing.Point(90, 181)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(14, 23)
        Me.lbl18.TabIndex = 54
        Me.lbl18.Text = "h"
        Me.lbl18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl19
        '
        Me.lbl19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl19.AutoSize = True
        Me.lbl19.BackColor = System.Drawing.Color.Transparent
        Me.lbl19.ForeColor = System.Drawing.Color.Black
        Me.lbl19.Location = New System.Drawing.Point(90, 204)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(14, 23)
        Me.lbl19.TabIndex = 55
        Me.lbl19.Text = "i"
        Me.lbl19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl20
        '
        Me.lbl20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl20.AutoSize = True
        Me.lbl20.BackColor = System.Drawing.Color.Transparent
        Me.lbl20.ForeColor = System.Drawing.Color.Black
        Me.lbl20.Location = New System.Drawing.Point(90, 227)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(14, 31)
        Me.lbl20.TabIndex = 56
        Me.lbl20.Text = "j"
        Me.lbl20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dimensions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "dimensions"
        Me.Size = New System.Drawing.Size(174, 258)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents side1 As System.Windows.Forms.TextBox
    Friend WithEvents side2 As System.Windows.Forms.TextBox
    Friend WithEvents side3 As System.Windows.Forms.TextBox
    Friend WithEvents angle1 As System.Windows.Forms.TextBox
    Friend WithEvents angle2 As System.Windows.Forms.TextBox
    Friend WithEvents angle3 As System.Windows.Forms.TextBox
    Friend WithEvents side4 As System.Windows.Forms.TextBox
    Friend WithEvents angle4 As System.Windows.Forms.TextBox
    Friend WithEvents side5 As System.Windows.Forms.TextBox
    Friend WithEvents side6 As System.Windows.Forms.TextBox
    Friend WithEvents side7 As System.Windows.Forms.TextBox
    Friend WithEvents side8 As System.Windows.Forms.TextBox
    Friend WithEvents side9 As System.Windows.Forms.TextBox
    Friend WithEvents side10 As System.Windows.Forms.TextBox
    Friend WithEvents angle5 As System.Windows.Forms.TextBox
    Friend WithEvents angle6 As System.Windows.Forms.TextBox
    Friend WithEvents angle7 As System.Windows.Forms.TextBox
    Friend WithEvents angle8 As System.Windows.Forms.TextBox
    Friend WithEvents angle10 As System.Windows.Forms.TextBox
    Friend WithEvents angle9 As System.Windows.Forms.TextBox
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lbl17 As System.Windows.Forms.Label
    Friend WithEvents lbl18 As System.Windows.Forms.Label
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents lbl20 As System.Windows.Forms.Label

End Class
