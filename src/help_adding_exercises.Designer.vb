<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class help_adding_exercises
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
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
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 32)
        Me.Label1.Text = "Adding Your Own Exercises"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox1.Location = New System.Drawing.Point(8, 44)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(224, 216)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Each journal keeps its own exercise list. You change it on the screen where you " & _
            "choose the exercise for a worksheet." & vbCrLf & vbCrLf & _
            "Weight training: Options > Training Journal, the Weight Training Journal (left " & _
            "picture), then the worksheet (right picture). Under ""Would you like to add a " & _
            "new weight training exercise to the above list?"", type the name in the Exercise " & _
            "Name box and tap Add New Exercise. The name is saved in \My " & _
            "Documents\pww_weight_ex_dbase.sdf." & vbCrLf & vbCrLf & _
            "Cardio: Options > Training Journal, the Aerobic Training Journal (right " & _
            "picture), then the worksheet (right picture), and the same steps under ""Would " & _
            "you like to add a new cardio exercise to the above list?"". The name is saved in " & _
            "\My Documents\pww_cardio_dbase.sdf." & vbCrLf & vbCrLf & _
            "A name holds up to 35 characters. The program then asks ""Would you like to use " & _
            "this worksheet now?"": Yes opens the worksheet for the new exercise, No stays on " & _
            "the list." & vbCrLf & vbCrLf & _
            "To remove an exercise, choose it in the list under ""Remove exercise from the " & _
            "exercise list."" and answer Yes to ""Permanently delete ... from the exercise " & _
            "list?"". Entries already saved for it stay in the journal." & vbCrLf & vbCrLf & _
            "Update List | Refresh reloads the lists."
        '
        'help_adding_exercises
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "help_adding_exercises"
        Me.Text = "Workout Wizard"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
