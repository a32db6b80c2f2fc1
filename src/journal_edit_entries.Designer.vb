<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class journal_edit_entries
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(journal_edit_entries))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.edit_panel1 = New System.Windows.Forms.Panel
        Me.cmbExercise = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox1a = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmbDate = New System.Windows.Forms.ComboBox
        Me.lvwOrder = New System.Windows.Forms.ListView
        Me.Label1 = New System.Windows.Forms.Label
        Me.edit_panel2 = New System.Windows.Forms.Panel
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.border = New System.Windows.Forms.Panel
        Me.WorksheetPanel = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.excLabel = New System.Windows.Forms.Label
        Me.ScrollingPanel = New System.Windows.Forms.Panel
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox7b = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox4b = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.edit_panel1.SuspendLayout()
        Me.edit_panel2.SuspendLayout()
        Me.border.SuspendLayout()
        Me.WorksheetPanel.SuspendLayout()
        Me.ScrollingPanel.SuspendLayout()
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
        'edit_panel1
        '
        Me.edit_panel1.Controls.Add(Me.cmbExercise)
        Me.edit_panel1.Controls.Add(Me.Label3)
        Me.edit_panel1.Controls.Add(Me.Button2)
        Me.edit_panel1.Controls.Add(Me.TextBox1a)
        Me.edit_panel1.Controls.Add(Me.Label2)
        Me.edit_panel1.Controls.Add(Me.Button1)
        Me.edit_panel1.Controls.Add(Me.cmbDate)
        Me.edit_panel1.Controls.Add(Me.lvwOrder)
        Me.edit_panel1.Controls.Add(Me.Label1)
        Me.edit_panel1.Location = New System.Drawing.Point(0, 0)
        Me.edit_panel1.Name = "edit_panel1"
        Me.edit_panel1.Size = New System.Drawing.Size(232, 256)
        '
        'cmbExercise
        '
        Me.cmbExercise.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cmbExercise.Location = New System.Drawing.Point(104, 86)
        Me.cmbExercise.Name = "cmbExercise"
        Me.cmbExercise.Size = New System.Drawing.Size(120, 21)
        Me.cmbExercise.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 18)
        Me.Label3.Text = "Select Exercise:"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button2.Location = New System.Drawing.Point(144, 112)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Edit Entry"
        '
        'TextBox1a
        '
        Me.TextBox1a.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox1a.Location = New System.Drawing.Point(8, 58)
        Me.TextBox1a.Name = "TextBox1a"
        Me.TextBox1a.Size = New System.Drawing.Size(216, 20)
        Me.TextBox1a.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 18)
        Me.Label2.Text = "Select a Date:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button1.Location = New System.Drawing.Point(8, 112)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 24)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Update List|Refresh"
        '
        'cmbDate
        '
        Me.cmbDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cmbDate.Location = New System.Drawing.Point(112, 32)
        Me.cmbDate.Name = "cmbDate"
        Me.cmbDate.Size = New System.Drawing.Size(112, 21)
        Me.cmbDate.TabIndex = 6
        '
        'lvwOrder
        '
        Me.lvwOrder.Location = New System.Drawing.Point(8, 144)
        Me.lvwOrder.Name = "lvwOrder"
        Me.lvwOrder.Size = New System.Drawing.Size(216, 104)
        Me.lvwOrder.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 32)
        Me.Label1.Text = "Weight Training Journal - Edit Entries"
        '
        'edit_panel2
        '
        Me.edit_panel2.Controls.Add(Me.PictureBox15)
        Me.edit_panel2.Controls.Add(Me.border)
        Me.edit_panel2.Controls.Add(Me.PictureBox3)
        Me.edit_panel2.Controls.Add(Me.PictureBox4)
        Me.edit_panel2.Controls.Add(Me.PictureBox5)
        Me.edit_panel2.Controls.Add(Me.PictureBox10)
        Me.edit_panel2.Controls.Add(Me.PictureBox2)
        Me.edit_panel2.Controls.Add(Me.PictureBox6)
        Me.edit_panel2.Controls.Add(Me.PictureBox1)
        Me.edit_panel2.Controls.Add(Me.PictureBox7)
        Me.edit_panel2.Controls.Add(Me.PictureBox8)
        Me.edit_panel2.Controls.Add(Me.PictureBox9)
        Me.edit_panel2.Controls.Add(Me.PictureBox11)
        Me.edit_panel2.Controls.Add(Me.PictureBox12)
        Me.edit_panel2.Controls.Add(Me.PictureBox13)
        Me.edit_panel2.Location = New System.Drawing.Point(0, 0)
        Me.edit_panel2.Name = "edit_panel2"
        Me.edit_panel2.Size = New System.Drawing.Size(232, 256)
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(171, 164)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(56, 60)
        '
        'border
        '
        Me.border.BackColor = System.Drawing.Color.LightGray
        Me.border.Controls.Add(Me.WorksheetPanel)
        Me.border.Location = New System.Drawing.Point(3, 2)
        Me.border.Name = "border"
        Me.border.Size = New System.Drawing.Size(226, 115)
        '
        'WorksheetPanel
        '
        Me.WorksheetPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.WorksheetPanel.Controls.Add(Me.Label4)
        Me.WorksheetPanel.Controls.Add(Me.Label5)
        Me.WorksheetPanel.Controls.Add(Me.Label6)
        Me.WorksheetPanel.Controls.Add(Me.excLabel)
        Me.WorksheetPanel.Controls.Add(Me.ScrollingPanel)
        Me.WorksheetPanel.Location = New System.Drawing.Point(2, 2)
        Me.WorksheetPanel.Name = "WorksheetPanel"
        Me.WorksheetPanel.Size = New System.Drawing.Size(230, 112)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(120, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.Text = "Weight"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(77, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.Text = "Set"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(2, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.Text = "Exercise"
        '
        'excLabel
        '
        Me.excLabel.Location = New System.Drawing.Point(1, 24)
        Me.excLabel.Name = "excLabel"
        Me.excLabel.Size = New System.Drawing.Size(64, 54)
        '
        'ScrollingPanel
        '
        Me.ScrollingPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ScrollingPanel.Controls.Add(Me.TextBox9)
        Me.ScrollingPanel.Controls.Add(Me.TextBox8)
        Me.ScrollingPanel.Controls.Add(Me.TextBox7b)
        Me.ScrollingPanel.Controls.Add(Me.Label7)
        Me.ScrollingPanel.Controls.Add(Me.TextBox6)
        Me.ScrollingPanel.Controls.Add(Me.TextBox5)
        Me.ScrollingPanel.Controls.Add(Me.TextBox4b)
        Me.ScrollingPanel.Controls.Add(Me.TextBox3)
        Me.ScrollingPanel.Controls.Add(Me.TextBox2)
        Me.ScrollingPanel.Controls.Add(Me.TextBox1)
        Me.ScrollingPanel.Location = New System.Drawing.Point(71, 3)
        Me.ScrollingPanel.Name = "ScrollingPanel"
        Me.ScrollingPanel.Size = New System.Drawing.Size(153, 115)
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(106, 80)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(36, 21)
        Me.TextBox9.TabIndex = 0
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(52, 80)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(36, 21)
        Me.TextBox8.TabIndex = 1
        '
        'TextBox7b
        '
        Me.TextBox7b.Location = New System.Drawing.Point(16, 80)
        Me.TextBox7b.Name = "TextBox7b"
        Me.TextBox7b.Size = New System.Drawing.Size(20, 21)
        Me.TextBox7b.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(102, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.Text = "Reps"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(106, 52)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(36, 21)
        Me.TextBox6.TabIndex = 4
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(52, 52)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(36, 21)
        Me.TextBox5.TabIndex = 5
        '
        'TextBox4b
        '
        Me.TextBox4b.Location = New System.Drawing.Point(16, 52)
        Me.TextBox4b.Name = "TextBox4b"
        Me.TextBox4b.Size = New System.Drawing.Size(20, 21)
        Me.TextBox4b.TabIndex = 6
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(106, 22)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(36, 21)
        Me.TextBox3.TabIndex = 7
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(52, 22)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(36, 21)
        Me.TextBox2.TabIndex = 8
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(20, 21)
        Me.TextBox1.TabIndex = 9
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(115, 130)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 28)
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(3, 162)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(48, 28)
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(59, 162)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 28)
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(3, 226)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(72, 28)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(59, 130)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 28)
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(115, 162)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(48, 28)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 130)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 28)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(3, 194)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(48, 28)
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(59, 194)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(48, 28)
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(115, 194)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(48, 28)
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(91, 226)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(72, 28)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(171, 130)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(56, 28)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(171, 226)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(56, 28)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'journal_edit_entries
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(506, 748)
        Me.Controls.Add(Me.edit_panel1)
        Me.Controls.Add(Me.edit_panel2)
        Me.Menu = Me.mainMenu1
        Me.Name = "journal_edit_entries"
        Me.Text = "Workout Wizard"
        Me.edit_panel1.ResumeLayout(False)
        Me.edit_panel2.ResumeLayout(False)
        Me.border.ResumeLayout(False)
        Me.WorksheetPanel.ResumeLayout(False)
        Me.ScrollingPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvwOrder As System.Windows.Forms.ListView
    Friend WithEvents cmbDate As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbExercise As System.Windows.Forms.ComboBox
    Friend WithEvents edit_panel1 As System.Windows.Forms.Panel
    Friend WithEvents edit_panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents border As System.Windows.Forms.Panel
    Friend WithEvents WorksheetPanel As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents excLabel As System.Windows.Forms.Label
    Friend WithEvents ScrollingPanel As System.Windows.Forms.Panel
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7b As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4b As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1a As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
