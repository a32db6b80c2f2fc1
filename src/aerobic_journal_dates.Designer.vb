<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class aerobic_journal_dates
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.wts_panel = New System.Windows.Forms.Panel
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmbDate = New System.Windows.Forms.ComboBox
        Me.lvwOrder = New System.Windows.Forms.ListView
        Me.Label1 = New System.Windows.Forms.Label
        Me.wts_panel.SuspendLayout()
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
        'wts_panel
        '
        Me.wts_panel.Controls.Add(Me.TextBox1)
        Me.wts_panel.Controls.Add(Me.Label2)
        Me.wts_panel.Controls.Add(Me.Button1)
        Me.wts_panel.Controls.Add(Me.cmbDate)
        Me.wts_panel.Controls.Add(Me.lvwOrder)
        Me.wts_panel.Controls.Add(Me.Label1)
        Me.wts_panel.Location = New System.Drawing.Point(0, 0)
        Me.wts_panel.Name = "wts_panel"
        Me.wts_panel.Size = New System.Drawing.Size(232, 256)
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox1.Location = New System.Drawing.Point(8, 80)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(218, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 16)
        Me.Label2.Text = "Please Select  A  Date:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button1.Location = New System.Drawing.Point(8, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 20)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Update List | Refresh"
        '
        'cmbDate
        '
        Me.cmbDate.Location = New System.Drawing.Point(140, 28)
        Me.cmbDate.Name = "cmbDate"
        Me.cmbDate.Size = New System.Drawing.Size(90, 22)
        Me.cmbDate.TabIndex = 3
        '
        'lvwOrder
        '
        Me.lvwOrder.Location = New System.Drawing.Point(8, 112)
        Me.lvwOrder.Name = "lvwOrder"
        Me.lvwOrder.Size = New System.Drawing.Size(218, 136)
        Me.lvwOrder.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 20)
        Me.Label1.Text = "Aerobic Journal - Viewing Dates"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'aerobic_journal_dates
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(282, 728)
        Me.Controls.Add(Me.wts_panel)
        Me.Menu = Me.mainMenu1
        Me.Name = "aerobic_journal_dates"
        Me.Text = "Workout Wizard"
        Me.wts_panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents wts_panel As System.Windows.Forms.Panel
    Friend WithEvents lvwOrder As System.Windows.Forms.ListView
    Friend WithEvents cmbDate As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
