<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lat_Exercises_Allp2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents chest_exercises As System.Windows.Forms.Panel
    Friend WithEvents Button138 As System.Windows.Forms.Button
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lat_Exercises_Allp2))
        Me.chest_exercises = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button138 = New System.Windows.Forms.Button
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.chest_exercises.SuspendLayout()
        Me.SuspendLayout()
        '
        'chest_exercises
        '
        Me.chest_exercises.Controls.Add(Me.PictureBox2)
        Me.chest_exercises.Controls.Add(Me.Button1)
        Me.chest_exercises.Controls.Add(Me.PictureBox6)
        Me.chest_exercises.Controls.Add(Me.Label8)
        Me.chest_exercises.Controls.Add(Me.PictureBox1)
        Me.chest_exercises.Controls.Add(Me.Button138)
        Me.chest_exercises.Controls.Add(Me.Label87)
        Me.chest_exercises.Controls.Add(Me.Label86)
        Me.chest_exercises.Location = New System.Drawing.Point(0, 0)
        Me.chest_exercises.Name = "chest_exercises"
        Me.chest_exercises.Size = New System.Drawing.Size(232, 256)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(184, 128)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 22)
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button1.Location = New System.Drawing.Point(8, 128)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 20)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Dumbbell Pullovers"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(168, 72)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(48, 16)
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(8, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.Text = "(page 2 of 2)"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(184, 96)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 22)
        '
        'Button138
        '
        Me.Button138.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button138.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button138.Location = New System.Drawing.Point(8, 96)
        Me.Button138.Name = "Button138"
        Me.Button138.Size = New System.Drawing.Size(160, 20)
        Me.Button138.TabIndex = 5
        Me.Button138.Text = "Machine Pullovers"
        '
        'Label87
        '
        Me.Label87.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label87.Location = New System.Drawing.Point(8, 25)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(203, 47)
        Me.Label87.Text = "Tap on any exercise to view a demonstration. Tap a worksheet to make a journal en" & _
            "try."
        '
        'Label86
        '
        Me.Label86.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label86.ForeColor = System.Drawing.Color.Blue
        Me.Label86.Location = New System.Drawing.Point(11, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(192, 16)
        Me.Label86.Text = "Lattimus Dorsi(lats)  Exercises"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MenuItem1.Text = "Home"
        '
        'Lat_Exercises_Allp2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(298, 748)
        Me.Controls.Add(Me.chest_exercises)
        Me.Menu = Me.mainMenu1
        Me.Name = "Lat_Exercises_Allp2"
        Me.Text = "Workout Wizard"
        Me.chest_exercises.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
