<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class routine_overview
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
        Me.panel_routine_overview = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.panel_routine_overview.SuspendLayout()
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
        'panel_routine_overview
        '
        Me.panel_routine_overview.Controls.Add(Me.Label1)
        Me.panel_routine_overview.Controls.Add(Me.Label2)
        Me.panel_routine_overview.Controls.Add(Me.Label3)
        Me.panel_routine_overview.Controls.Add(Me.Label4)
        Me.panel_routine_overview.Controls.Add(Me.Label5)
        Me.panel_routine_overview.Controls.Add(Me.Label6)
        Me.panel_routine_overview.Controls.Add(Me.Label7)
        Me.panel_routine_overview.Controls.Add(Me.Label8)
        Me.panel_routine_overview.Controls.Add(Me.Label9)
        Me.panel_routine_overview.Controls.Add(Me.Label10)
        Me.panel_routine_overview.Location = New System.Drawing.Point(0, 0)
        Me.panel_routine_overview.Name = "panel_routine_overview"
        Me.panel_routine_overview.Size = New System.Drawing.Size(232, 474)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 16)
        Me.Label1.Text = "Routine Overview"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(8, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 16)
        Me.Label2.Text = "Basic Routine"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(8, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 76)
        Me.Label3.Text = "Muscle Gain split routines for 3, 4 or 5 days of weight training per week. Each m" & _
            "uscle group's page lists its exercises with their sets and reps."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(8, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 16)
        Me.Label4.Text = "German Volume Training"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(8, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(216, 76)
        Me.Label5.Text = "The same 3, 4 and 5 day Muscle Gain splits. Each muscle group has two exercises:" & _
            " the first for 10 sets of 10 reps, the second for 3 sets of 12-15 reps."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(8, 214)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(216, 16)
        Me.Label6.Text = "Supersets"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(8, 230)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(216, 76)
        Me.Label7.Text = "The same 3, 4 and 5 day Muscle Gain splits. Each muscle group has two exercises:" & _
            " the first for 2 sets of 6 reps, the second for 2 sets of 12 reps."
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(8, 310)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(216, 16)
        Me.Label8.Text = "Shaping and Toning"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(8, 326)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(216, 92)
        Me.Label9.Text = "Full Body splits for 3, 4 or 5 days per week, Lower Body (quads, thighs, hamstrin" & _
            "gs and calves) and Lower Body and Abs. Each exercise is done for 3 sets of 12-15 r" & _
            "eps."
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(8, 422)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(216, 48)
        Me.Label10.Text = "Tap any muscle group on a routine page to see the exercises for that muscle group" & _
            "."
        '
        'routine_overview
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(234, 474)
        Me.Controls.Add(Me.panel_routine_overview)
        Me.Menu = Me.mainMenu1
        Me.Name = "routine_overview"
        Me.Text = "Workout Wizard"
        Me.panel_routine_overview.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents panel_routine_overview As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
