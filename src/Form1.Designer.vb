<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
  Inherits System.Windows.Forms.Form

  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.cmb_ComPort = New System.Windows.Forms.ComboBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.cmb_ComSpeed = New System.Windows.Forms.ComboBox()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.chk_TimeAsUTC = New System.Windows.Forms.CheckBox()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txt_FirstSlot = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txt_CommandsSlot = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txt_MemorySec = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.txt_AverageSec = New System.Windows.Forms.TextBox()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.Chk_AllowNavigation = New System.Windows.Forms.CheckBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txt_PositionLat = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.txt_PositionLon = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.txt_PositionAlt = New System.Windows.Forms.TextBox()
    Me.GroupBox5 = New System.Windows.Forms.GroupBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.txt_MapHsize = New System.Windows.Forms.TextBox()
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.cmb_ComPort)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.cmb_ComSpeed)
    Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
    Me.GroupBox1.Size = New System.Drawing.Size(336, 50)
    Me.GroupBox1.Text = "Serial Port"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(6, 22)
    Me.Label1.Text = "Com Port"
    '
    'cmb_ComPort
    '
    Me.cmb_ComPort.Location = New System.Drawing.Point(90, 19)
    Me.cmb_ComPort.Size = New System.Drawing.Size(64, 20)
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(170, 22)
    Me.Label2.Text = "Speed"
    '
    'cmb_ComSpeed
    '
    Me.cmb_ComSpeed.Location = New System.Drawing.Point(266, 19)
    Me.cmb_ComSpeed.Size = New System.Drawing.Size(64, 20)
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.chk_TimeAsUTC)
    Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
    Me.GroupBox2.Size = New System.Drawing.Size(336, 46)
    Me.GroupBox2.Text = "Time"
    '
    'chk_TimeAsUTC
    '
    Me.chk_TimeAsUTC.AutoSize = True
    Me.chk_TimeAsUTC.Location = New System.Drawing.Point(9, 21)
    Me.chk_TimeAsUTC.Text = "Time as UTC"
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.Label3)
    Me.GroupBox3.Controls.Add(Me.txt_FirstSlot)
    Me.GroupBox3.Controls.Add(Me.Label4)
    Me.GroupBox3.Controls.Add(Me.txt_CommandsSlot)
    Me.GroupBox3.Controls.Add(Me.Label5)
    Me.GroupBox3.Controls.Add(Me.txt_MemorySec)
    Me.GroupBox3.Controls.Add(Me.Label6)
    Me.GroupBox3.Controls.Add(Me.txt_AverageSec)
    Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
    Me.GroupBox3.Size = New System.Drawing.Size(336, 76)
    Me.GroupBox3.Text = "Plot and Average Parameters"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(6, 22)
    Me.Label3.Text = "First Slot"
    '
    'txt_FirstSlot
    '
    Me.txt_FirstSlot.Location = New System.Drawing.Point(90, 19)
    Me.txt_FirstSlot.Size = New System.Drawing.Size(64, 20)
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(170, 22)
    Me.Label4.Text = "Commands Slot"
    '
    'txt_CommandsSlot
    '
    Me.txt_CommandsSlot.Location = New System.Drawing.Point(266, 19)
    Me.txt_CommandsSlot.Size = New System.Drawing.Size(64, 20)
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(6, 48)
    Me.Label5.Text = "Memory Sec"
    '
    'txt_MemorySec
    '
    Me.txt_MemorySec.Location = New System.Drawing.Point(90, 45)
    Me.txt_MemorySec.Size = New System.Drawing.Size(64, 20)
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(170, 48)
    Me.Label6.Text = "Average Sec"
    '
    'txt_AverageSec
    '
    Me.txt_AverageSec.Location = New System.Drawing.Point(266, 45)
    Me.txt_AverageSec.Size = New System.Drawing.Size(64, 20)
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.Chk_AllowNavigation)
    Me.GroupBox4.Controls.Add(Me.Label7)
    Me.GroupBox4.Controls.Add(Me.txt_PositionLat)
    Me.GroupBox4.Controls.Add(Me.Label8)
    Me.GroupBox4.Controls.Add(Me.txt_PositionLon)
    Me.GroupBox4.Controls.Add(Me.Label9)
    Me.GroupBox4.Controls.Add(Me.txt_PositionAlt)
    Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
    Me.GroupBox4.Size = New System.Drawing.Size(336, 102)
    Me.GroupBox4.Text = "Position"
    '
    'Chk_AllowNavigation
    '
    Me.Chk_AllowNavigation.AutoSize = True
    Me.Chk_AllowNavigation.Location = New System.Drawing.Point(9, 21)
    Me.Chk_AllowNavigation.Text = "Allow Navigation"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(6, 48)
    Me.Label7.Text = "Latitude"
    '
    'txt_PositionLat
    '
    Me.txt_PositionLat.Location = New System.Drawing.Point(90, 45)
    Me.txt_PositionLat.Size = New System.Drawing.Size(64, 20)
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(170, 48)
    Me.Label8.Text = "Longitude"
    '
    'txt_PositionLon
    '
    Me.txt_PositionLon.Location = New System.Drawing.Point(266, 45)
    Me.txt_PositionLon.Size = New System.Drawing.Size(64, 20)
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(6, 74)
    Me.Label9.Text = "Altitude"
    '
    'txt_PositionAlt
    '
    Me.txt_PositionAlt.Location = New System.Drawing.Point(90, 71)
    Me.txt_PositionAlt.Size = New System.Drawing.Size(64, 20)
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.Label10)
    Me.GroupBox5.Controls.Add(Me.txt_MapHsize)
    Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
    Me.GroupBox5.Size = New System.Drawing.Size(336, 50)
    Me.GroupBox5.Text = "Map Params"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(6, 22)
    Me.Label10.Text = "Map H Size"
    '
    'txt_MapHsize
    '
    Me.txt_MapHsize.Location = New System.Drawing.Point(90, 19)
    Me.txt_MapHsize.Size = New System.Drawing.Size(64, 20)
    '
    'Form1
    '
    Me.ClientSize = New System.Drawing.Size(336, 324)
    Me.Controls.Add(Me.GroupBox5)
    Me.Controls.Add(Me.GroupBox4)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "TalreRix"
  End Sub

  Friend WithEvents GroupBox1 As GroupBox
  Friend WithEvents Label1 As Label
  Friend WithEvents cmb_ComPort As ComboBox
  Friend WithEvents Label2 As Label
  Friend WithEvents cmb_ComSpeed As ComboBox
  Friend WithEvents GroupBox2 As GroupBox
  Friend WithEvents chk_TimeAsUTC As CheckBox
  Friend WithEvents GroupBox3 As GroupBox
  Friend WithEvents Label3 As Label
  Friend WithEvents txt_FirstSlot As TextBox
  Friend WithEvents Label4 As Label
  Friend WithEvents txt_CommandsSlot As TextBox
  Friend WithEvents Label5 As Label
  Friend WithEvents txt_MemorySec As TextBox
  Friend WithEvents Label6 As Label
  Friend WithEvents txt_AverageSec As TextBox
  Friend WithEvents GroupBox4 As GroupBox
  Friend WithEvents Chk_AllowNavigation As CheckBox
  Friend WithEvents Label7 As Label
  Friend WithEvents txt_PositionLat As TextBox
  Friend WithEvents Label8 As Label
  Friend WithEvents txt_PositionLon As TextBox
  Friend WithEvents Label9 As Label
  Friend WithEvents txt_PositionAlt As TextBox
  Friend WithEvents GroupBox5 As GroupBox
  Friend WithEvents Label10 As Label
  Friend WithEvents txt_MapHsize As TextBox

End Class
