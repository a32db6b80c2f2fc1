<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class threeday_musclegain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.panel_threeday1_musclegain = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbRoutines = New System.Windows.Forms.ComboBox
        Me.routineOverviewBtn = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button34 = New System.Windows.Forms.Button
        Me.Button35 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button38 = New System.Windows.Forms.Button
        Me.Button39 = New System.Windows.Forms.Button
        Me.Button42 = New System.Windows.Forms.Button
        Me.Button43 = New System.Windows.Forms.Button
        Me.Button44 = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.panel_threeday1_musclegain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Home"
        '
        'panel_threeday1_musclegain
        '
        Me.panel_threeday1_musclegain.Controls.Add(Me.Label4)
        Me.panel_threeday1_musclegain.Controls.Add(Me.cmbRoutines)
        Me.panel_threeday1_musclegain.Controls.Add(Me.routineOverviewBtn)
        Me.panel_threeday1_musclegain.Controls.Add(Me.Panel1)
        Me.panel_threeday1_musclegain.Controls.Add(Me.Label34)
        Me.panel_threeday1_musclegain.Controls.Add(Me.Label35)
        Me.panel_threeday1_musclegain.Location = New System.Drawing.Point(0, 0)
        Me.panel_threeday1_musclegain.Name = "panel_threeday1_musclegain"
        Me.panel_threeday1_musclegain.Size = New System.Drawing.Size(232, 256)
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(11, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 20)
        Me.Label4.Text = "(Basic Routine) "
        '
        'cmbRoutines
        '
        Me.cmbRoutines.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cmbRoutines.Location = New System.Drawing.Point(11, 98)
        Me.cmbRoutines.Name = "cmbRoutines"
        Me.cmbRoutines.Size = New System.Drawing.Size(182, 21)
        Me.cmbRoutines.TabIndex = 1
        '
        'routineOverviewBtn
        '
        Me.routineOverviewBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.routineOverviewBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.routineOverviewBtn.Location = New System.Drawing.Point(11, 68)
        Me.routineOverviewBtn.Name = "routineOverviewBtn"
        Me.routineOverviewBtn.Size = New System.Drawing.Size(182, 22)
        Me.routineOverviewBtn.TabIndex = 2
        Me.routineOverviewBtn.Text = "Routine Overview "
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button34)
        Me.Panel1.Controls.Add(Me.Button35)
        Me.Panel1.Controls.Add(Me.Button36)
        Me.Panel1.Controls.Add(Me.Button37)
        Me.Panel1.Controls.Add(Me.Button38)
        Me.Panel1.Controls.Add(Me.Button39)
        Me.Panel1.Controls.Add(Me.Button42)
        Me.Panel1.Controls.Add(Me.Button43)
        Me.Panel1.Controls.Add(Me.Button44)
        Me.Panel1.Location = New System.Drawing.Point(3, 125)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(226, 128)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(155, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 20)
        Me.Label3.Text = "Day 3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(82, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 20)
        Me.Label2.Text = "Day 2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 20)
        Me.Label1.Text = "Day 1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button34.Enabled = False
        Me.Button34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button34.Location = New System.Drawing.Point(155, 93)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(66, 30)
        Me.Button34.TabIndex = 3
        Me.Button34.Text = "Triceps"
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button35.Enabled = False
        Me.Button35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button35.Location = New System.Drawing.Point(155, 61)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(66, 30)
        Me.Button35.TabIndex = 4
        Me.Button35.Text = "Biceps"
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button36.Enabled = False
        Me.Button36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button36.Location = New System.Drawing.Point(155, 29)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(66, 30)
        Me.Button36.TabIndex = 5
        Me.Button36.Text = "Back"
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button37.Enabled = False
        Me.Button37.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button37.Location = New System.Drawing.Point(77, 93)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(76, 30)
        Me.Button37.TabIndex = 6
        Me.Button37.Text = "Abs"
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button38.Enabled = False
        Me.Button38.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button38.Location = New System.Drawing.Point(77, 61)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(76, 30)
        Me.Button38.TabIndex = 7
        Me.Button38.Text = "Hamstrings"
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button39.Enabled = False
        Me.Button39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button39.Location = New System.Drawing.Point(77, 29)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(76, 30)
        Me.Button39.TabIndex = 8
        Me.Button39.Text = "Quadriceps"
        '
        'Button42
        '
        Me.Button42.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button42.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button42.Location = New System.Drawing.Point(3, 93)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(72, 30)
        Me.Button42.TabIndex = 9
        Me.Button42.Text = "Calves"
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button43.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button43.Location = New System.Drawing.Point(3, 61)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(72, 30)
        Me.Button43.TabIndex = 10
        Me.Button43.Text = "Shoulders"
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button44.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button44.Location = New System.Drawing.Point(3, 29)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(72, 30)
        Me.Button44.TabIndex = 11
        Me.Button44.Text = "Chest"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label34.Location = New System.Drawing.Point(11, 34)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(197, 32)
        Me.Label34.Text = "Tap any muscle group to see the exercises for that muscle group."
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(11, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(192, 16)
        Me.Label35.Text = "Muscle Gain - 3 Day Split Routine"
        '
        'threeday_musclegain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(234, 397)
        Me.Controls.Add(Me.panel_threeday1_musclegain)
        Me.Menu = Me.mainMenu1
        Me.Name = "threeday_musclegain"
        Me.Text = "Workout Wizard"
        Me.panel_threeday1_musclegain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents panel_threeday1_musclegain As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbRoutines As System.Windows.Forms.ComboBox
    Friend WithEvents routineOverviewBtn As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
