<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class help_troubleshooting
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
        Me.Label1.Text = "Troubleshooting"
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
        Me.TextBox1.Text = """Sorry, There are no entries to display for this exercise."": Last Session was " & _
            "ticked, but no sets or session have been saved for this exercise yet." & vbCrLf & vbCrLf & _
            """Please enter a name for the new exercise."": Add New Exercise was tapped with " & _
            "the Exercise Name box empty." & vbCrLf & vbCrLf & _
            """Sorry, notes can only be added to specific dates..."": Add Notes was tapped " & _
            "with no date chosen. Only dates on which a worksheet was saved are listed, so " & _
            "save a worksheet first." & vbCrLf & vbCrLf & _
            """Please select the date (or the exercise) that you wish to edit"" or ""to " & _
            "delete"": choose a date and an exercise before Edit Entry or Erase Entry, and a " & _
            "date before Erase This Date." & vbCrLf & vbCrLf & _
            "A new exercise or entry is not in a list: tap Update List | Refresh." & vbCrLf & vbCrLf & _
            "An older date is not in a Weight Training Journal date list: those lists hold " & _
            "the five most recent dates. Show Exercise shows every date of an exercise." & vbCrLf & vbCrLf & _
            "Your journal is kept in three files in \My Documents: pww_dbase.sdf, " & _
            "pww_cardio_dbase.sdf and pww_weight_ex_dbase.sdf. The start screen makes any of " & _
            "them that is missing; a file made again starts with none of your entries, only " & _
            "the original exercise list."
        '
        'help_troubleshooting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "help_troubleshooting"
        Me.Text = "Workout Wizard"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
