''' <summary>
''' Panel showing ten side/angle rows. sides sets how many are visible, and Update or the single
''' properties fill them.
''' </summary>
Public Class dimensions
    Public Sub New()
        ' Creates the text boxes and labels that every setter below writes to, so it has to run
        ' before any property is set.
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' The number of sides of the geometric figure represented (3 to 10).
    ''' </summary>
    Public Property sides() As Integer
        Get
            Return _sides
        End Get
        Set(ByVal value As Integer)
            ' Stored before the loops, which use it as the split point between shown and hidden
            ' rows.
            _sides = value
            For i As Integer = 1 To _sides
                ' Rows are found by control name, so a value above 10 asks for a name such as
                ' "side11" that does not exist and the lookup fails. Row i uses lbl(i) for the
                ' capital side letter and lbl(i+10) for the lower-case angle letter, so lbl1 pairs
                ' with lbl11.
                Me.TableLayoutPanel1.Controls("side" + i.ToString).Visible = True
                Me.TableLayoutPanel1.Controls("angle" + i.ToString).Visible = True
                Me.TableLayoutPanel1.Controls("lbl" + i.ToString).Visible = True
                Me.TableLayoutPanel1.Controls("lbl" + (i + 10).ToString).Visible = True
            Next
            ' Hides every row past the count. For sides = 4, rows 1 to 4 are shown and 5 to 10
            ' hidden. For 0 or less, the first loop does nothing and this one hides all ten.
            For i As Integer = _sides + 1 To 10
                Me.TableLayoutPanel1.Controls("side" + i.ToString).Visible = False
                Me.TableLayoutPanel1.Controls("angle" + i.ToString).Visible = False
                Me.TableLayoutPanel1.Controls("lbl" + i.ToString).Visible = False
                Me.TableLayoutPanel1.Controls("lbl" + (i + 10).ToString).Visible = False
            Next
        End Set
    End Property
    ''' <summary>
    ''' Updates the user control with the sides and angles of the geometric figure requested. 
    ''' </summary>
    ''' <param name="args">Array of sides and corresponding angles of the geometric figure.</param>
    Public Sub Update(ByVal args(,) As Decimal)
        ' args must have at least ten rows and two columns, or the index goes out of range. Column
        ' 0 holds the side length and column 1 the angle. All ten rows are written whatever the
        ' sides value, so hidden rows still hold data.
        sideA = args(0, 0)
        ' CInt rounds half to even, so 90.5 becomes 90 and 91.5 becomes 92.
        angle_a = CInt(args(0, 1))
        sideB = args(1, 0)
        angle_b = CInt(args(1, 1))
        sideC = args(2, 0)
        angle_c = CInt(args(2, 1))
        sideD = args(3, 0)
        angle_d = CInt(args(3, 1))
        sideE = args(4, 0)
        angle_e = CInt(args(4, 1))
        sideF = args(5, 0)
        angle_f = CInt(args(5, 1))
        sideG = args(6, 0)
        angle_g = CInt(args(6, 1))
        sideH = args(7, 0)
        angle_h = CInt(args(7, 1))
        sideI = args(8, 0)
        angle_i = CInt(args(8, 1))
        sideJ = args(9, 0)
        angle_j = CInt(args(9, 1))
    End Sub
    Private _sides As Integer
    ''' <summary>
    ''' The lenght of the side A of the geometric figure.
    ''' </summary>
    Private _sideA As Decimal
    Public Property sideA() As Decimal
        Get
            Return _sideA
        End Get
        Set(ByVal value As Decimal)
            _sideA = value
            ' Zero or negative shows as a blank box, but the field still keeps the value, so the
            ' getter can return something the box does not show. "n2" gives two decimals with the
            ' current culture's grouping, so 1234.5 shows as "1,234.50" under en-US.
            Me.side1.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle A of the geometric figure.
    ''' </summary>
    Private _angle_a As Integer
    Public Property angle_a() As Integer
        Get
            Return _angle_a
        End Get
        Set(ByVal value As Integer)
            _angle_a = value
            ' Angles are whole numbers with no format, and zero or negative shows as a blank box.
            Me.angle1.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side B of the geometric figure.
    ''' </summary>
    Private _sideB As Decimal
    Public Property sideB() As Decimal
        Get
            Return _sideB
        End Get
        Set(ByVal value As Decimal)
            _sideB = value
            Me.side2.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle B of the geometric figure.
    ''' </summary>
    Private _angle_b As Integer
    Public Property angle_b() As Integer
        Get
            Return _angle_b
        End Get
        Set(ByVal value As Integer)
            _angle_b = value
            Me.angle2.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side C of the geometric figure.
    ''' </summary>
    Private _sideC As Decimal
    Public Property sideC() As Decimal
        Get
            Return _sideC
        End Get
        Set(ByVal value As Decimal)
            _sideC = value
            Me.side3.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle C of the geometric figure.
    ''' </summary>
    Private _angle_c As Integer
    Public Property angle_c() As Integer
        Get
            Return _angle_c
        End Get
        Set(ByVal value As Integer)
            _angle_c = value
            Me.angle3.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side D of the geometric figure.
    ''' </summary>
    Private _sideD As Decimal
    Public Property sideD() As Decimal
        Get
            Return _sideD
        End Get
        Set(ByVal value As Decimal)
            _sideD = value
            Me.side4.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle D of the geometric figure.
    ''' </summary>
    Private _angle_d As Integer
    Public Property angle_d() As Integer
        Get
            Return _angle_d
        End Get
        Set(ByVal value As Integer)
            _angle_d = value
            Me.angle4.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side E of the geometric figure.
    ''' </summary>
    Private _sideE As Decimal
    Public Property sideE() As Decimal
        Get
            Return _sideE
        End Get
        Set(ByVal value As Decimal)
            _sideE = value
            Me.side5.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle E of the geometric figure.
    ''' </summary>
    Private _angle_e As Integer
    Public Property angle_e() As Integer
        Get
            Return _angle_e
        End Get
        Set(ByVal value As Integer)
            _angle_e = value
            Me.angle5.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side F of the geometric figure.
    ''' </summary>
    Private _sideF As Decimal
    Public Property sideF() As Decimal
        Get
            Return _sideF
        End Get
        Set(ByVal value As Decimal)
            _sideF = value
            Me.side6.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle F of the geometric figure.
    ''' </summary>
    Private _angle_f As Integer
    Public Property angle_f() As Integer
        Get
            Return _angle_f
        End Get
        Set(ByVal value As Integer)
            _angle_f = value
            Me.angle6.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side G of the geometric figure.
    ''' </summary>
    Private _sideG As Decimal
    Public Property sideG() As Decimal
        Get
            Return _sideG
        End Get
        Set(ByVal value As Decimal)
            _sideG = value
            Me.side7.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle G of the geometric figure.
    ''' </summary>
    Private _angle_g As Integer
    Public Property angle_g() As Integer
        Get
            Return _angle_g
        End Get
        Set(ByVal value As Integer)
            _angle_g = value
            Me.angle7.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side H of the geometric figure.
    ''' </summary>
    Private _sideH As Decimal
    Public Property sideH() As Decimal
        Get
            Return _sideH
        End Get
        Set(ByVal value As Decimal)
            _sideH = value
            Me.side8.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle H of the geometric figure.
    ''' </summary>
    Private _angle_h As Integer
    Public Property angle_h() As Integer
        Get
            Return _angle_h
        End Get
        Set(ByVal value As Integer)
            _angle_h = value
            Me.angle8.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side I of the geometric figure.
    ''' </summary>
    Private _sideI As Decimal
    Public Property sideI() As Decimal
        Get
            Return _sideI
        End Get
        Set(ByVal value As Decimal)
            _sideI = value
            Me.side9.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle I of the geometric figure.
    ''' </summary>
    Private _angle_i As Integer
    Public Property angle_i() As Integer
        Get
            Return _angle_i
        End Get
        Set(ByVal value As Integer)
            _angle_i = value
            Me.angle9.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
    ''' <summary>
    ''' The lenght of the side J of the geometric figure.
    ''' </summary>
    Private _sideJ As Decimal
    Public Property sideJ() As Decimal
        Get
            Return _sideJ
        End Get
        Set(ByVal value As Decimal)
            _sideJ = value
            Me.side10.Text = If(value > 0, value.ToString("n2"), "")
        End Set
    End Property
    ''' <summary>
    ''' The angle J of the geometric figure.
    ''' </summary>
    Private _angle_j As Integer
    Public Property angle_j() As Integer
        Get
            Return _angle_j
        End Get
        Set(ByVal value As Integer)
            _angle_j = value
            Me.angle10.Text = If(value > 0, value.ToString, "")
        End Set
    End Property
End Class
