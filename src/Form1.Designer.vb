Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render

Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MainTabbingControl = New System.Windows.Forms.TabControl()
        Me.CreateTab = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CreateTextBox7 = New System.Windows.Forms.DateTimePicker()
        Me.CreateTextBox6 = New System.Windows.Forms.DateTimePicker()
        Me.CreateTextBox3 = New System.Windows.Forms.ComboBox()
        Me.CreateLabel10 = New System.Windows.Forms.Label()
        Me.CreateLabel9 = New System.Windows.Forms.Label()
        Me.CreateLabel8 = New System.Windows.Forms.Label()
        Me.CreateLabel7 = New System.Windows.Forms.Label()
        Me.CreateLabel6 = New System.Windows.Forms.Label()
        Me.CreateLabel5 = New System.Windows.Forms.Label()
        Me.CreateLabel4 = New System.Windows.Forms.Label()
        Me.CreateLabel3 = New System.Windows.Forms.Label()
        Me.CreateLabel2 = New System.Windows.Forms.Label()
        Me.CreateLabel1 = New System.Windows.Forms.Label()
        Me.CreateTextBox10 = New System.Windows.Forms.TextBox()
        Me.CreateTextBox9 = New System.Windows.Forms.TextBox()
        Me.CreateTextBox8 = New System.Windows.Forms.TextBox()
        Me.CreateTextBox5 = New System.Windows.Forms.TextBox()
        Me.CreateTextBox4 = New System.Windows.Forms.TextBox()
        Me.CreateTextBox2 = New System.Windows.Forms.TextBox()
        Me.CreateTextBox1 = New System.Windows.Forms.TextBox()
        Me.CreateButton1 = New System.Windows.Forms.Button()
        Me.CreatePictureBox1 = New System.Windows.Forms.PictureBox()
        Me.EditTab = New System.Windows.Forms.TabPage()
        Me.ColorListBox1 = New ZendaBex.ColorListBox()
        Me.EditButton3 = New System.Windows.Forms.Button()
        Me.EditButton2 = New System.Windows.Forms.Button()
        Me.EditingFields = New System.Windows.Forms.GroupBox()
        Me.EditTextBox1 = New System.Windows.Forms.TextBox()
        Me.EditTextBox7 = New System.Windows.Forms.DateTimePicker()
        Me.EditTextBox2 = New System.Windows.Forms.TextBox()
        Me.EditTextBox6 = New System.Windows.Forms.DateTimePicker()
        Me.EditTextBox4 = New System.Windows.Forms.TextBox()
        Me.EditTextBox3 = New System.Windows.Forms.ComboBox()
        Me.EditTextBox5 = New System.Windows.Forms.TextBox()
        Me.EditLabel10 = New System.Windows.Forms.Label()
        Me.EditTextBox8 = New System.Windows.Forms.TextBox()
        Me.EditLabel9 = New System.Windows.Forms.Label()
        Me.EditTextBox9 = New System.Windows.Forms.TextBox()
        Me.EditLabel8 = New System.Windows.Forms.Label()
        Me.EditTextBox10 = New System.Windows.Forms.TextBox()
        Me.EditLabel7 = New System.Windows.Forms.Label()
        Me.EditLabel1 = New System.Windows.Forms.Label()
        Me.EditLabel6 = New System.Windows.Forms.Label()
        Me.EditLabel2 = New System.Windows.Forms.Label()
        Me.EditLabel5 = New System.Windows.Forms.Label()
        Me.EditLabel3 = New System.Windows.Forms.Label()
        Me.EditLabel4 = New System.Windows.Forms.Label()
        Me.EditButton1 = New System.Windows.Forms.Button()
        Me.EditPictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SettingsTab = New System.Windows.Forms.TabPage()
        Me.ResetPictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ResetButton2 = New System.Windows.Forms.Button()
        Me.ResetButton1 = New System.Windows.Forms.Button()
        Me.ApplicationSettings = New System.Windows.Forms.GroupBox()
        Me.AppCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.AppPictureBox1 = New System.Windows.Forms.PictureBox()
        Me.AppButton1 = New System.Windows.Forms.Button()
        Me.AppTextBox1 = New System.Windows.Forms.TextBox()
        Me.AppLabel2 = New System.Windows.Forms.Label()
        Me.AppCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.AppLabel1 = New System.Windows.Forms.Label()
        Me.FTPSettings = New System.Windows.Forms.GroupBox()
        Me.FTPButton2 = New System.Windows.Forms.Button()
        Me.FTPButton1 = New System.Windows.Forms.Button()
        Me.FTPLabel1 = New System.Windows.Forms.Label()
        Me.FTPPictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FTPLabel2 = New System.Windows.Forms.Label()
        Me.FTPLabel3 = New System.Windows.Forms.Label()
        Me.FTPTextBox1 = New System.Windows.Forms.TextBox()
        Me.FTPTextBox2 = New System.Windows.Forms.TextBox()
        Me.FTPTextBox3 = New System.Windows.Forms.TextBox()
        Me.AboutTab = New System.Windows.Forms.TabPage()
        Me.AboutGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.AboutGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AboutLinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.AboutLinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.AboutLabel5 = New System.Windows.Forms.Label()
        Me.AboutLabel4 = New System.Windows.Forms.Label()
        Me.AboutLabel2 = New System.Windows.Forms.Label()
        Me.AboutLabel3 = New System.Windows.Forms.Label()
        Me.AboutLabel1 = New System.Windows.Forms.Label()
        Me.AboutPictureBox2 = New System.Windows.Forms.PictureBox()
        Me.AboutPictureBox1 = New System.Windows.Forms.PictureBox()
        Me.AppFolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.UILabel1 = New System.Windows.Forms.Label()
        Me.UILabel2 = New System.Windows.Forms.Label()
        Me.UILabel3 = New System.Windows.Forms.Label()
        Me.UITextBox1 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.UILabel4 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ShowLastModifiedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintQRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.OfflineQRGraphic = New Gma.QrCodeNet.Encoding.Windows.Forms.QrCodeGraphicControl()
        Me.OnlineQRGraphic = New Gma.QrCodeNet.Encoding.Windows.Forms.QrCodeGraphicControl()
        Me.UIPictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MainTabbingControl.SuspendLayout()
        Me.CreateTab.SuspendLayout()
        CType(Me.CreatePictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditTab.SuspendLayout()
        Me.EditingFields.SuspendLayout()
        CType(Me.EditPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingsTab.SuspendLayout()
        CType(Me.ResetPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ApplicationSettings.SuspendLayout()
        CType(Me.AppPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FTPSettings.SuspendLayout()
        CType(Me.FTPPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AboutTab.SuspendLayout()
        Me.AboutGroupBox2.SuspendLayout()
        Me.AboutGroupBox1.SuspendLayout()
        CType(Me.AboutPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AboutPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.UIPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainTabbingControl
        '
        Me.MainTabbingControl.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.MainTabbingControl.Controls.Add(Me.CreateTab)
        Me.MainTabbingControl.Controls.Add(Me.EditTab)
        Me.MainTabbingControl.Controls.Add(Me.SettingsTab)
        Me.MainTabbingControl.Controls.Add(Me.AboutTab)
        Me.MainTabbingControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabbingControl.Location = New System.Drawing.Point(5, 6)
        Me.MainTabbingControl.Name = "MainTabbingControl"
        Me.MainTabbingControl.SelectedIndex = 0
        Me.MainTabbingControl.Size = New System.Drawing.Size(762, 371)
        Me.MainTabbingControl.TabIndex = 0
        Me.MainTabbingControl.TabStop = False
        '
        'CreateTab
        '
        Me.CreateTab.Controls.Add(Me.Button1)
        Me.CreateTab.Controls.Add(Me.CreateTextBox7)
        Me.CreateTab.Controls.Add(Me.CreateTextBox6)
        Me.CreateTab.Controls.Add(Me.CreateTextBox3)
        Me.CreateTab.Controls.Add(Me.CreateLabel10)
        Me.CreateTab.Controls.Add(Me.CreateLabel9)
        Me.CreateTab.Controls.Add(Me.CreateLabel8)
        Me.CreateTab.Controls.Add(Me.CreateLabel7)
        Me.CreateTab.Controls.Add(Me.CreateLabel6)
        Me.CreateTab.Controls.Add(Me.CreateLabel5)
        Me.CreateTab.Controls.Add(Me.CreateLabel4)
        Me.CreateTab.Controls.Add(Me.CreateLabel3)
        Me.CreateTab.Controls.Add(Me.CreateLabel2)
        Me.CreateTab.Controls.Add(Me.CreateLabel1)
        Me.CreateTab.Controls.Add(Me.CreateTextBox10)
        Me.CreateTab.Controls.Add(Me.CreateTextBox9)
        Me.CreateTab.Controls.Add(Me.CreateTextBox8)
        Me.CreateTab.Controls.Add(Me.CreateTextBox5)
        Me.CreateTab.Controls.Add(Me.CreateTextBox4)
        Me.CreateTab.Controls.Add(Me.CreateTextBox2)
        Me.CreateTab.Controls.Add(Me.CreateTextBox1)
        Me.CreateTab.Controls.Add(Me.CreateButton1)
        Me.CreateTab.Controls.Add(Me.CreatePictureBox1)
        Me.CreateTab.Location = New System.Drawing.Point(4, 27)
        Me.CreateTab.Name = "CreateTab"
        Me.CreateTab.Padding = New System.Windows.Forms.Padding(3)
        Me.CreateTab.Size = New System.Drawing.Size(754, 340)
        Me.CreateTab.TabIndex = 0
        Me.CreateTab.Text = "      Create appointment      "
        Me.CreateTab.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(40, 281)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'CreateTextBox7
        '
        Me.CreateTextBox7.CustomFormat = "h:mm tt"
        Me.CreateTextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CreateTextBox7.Location = New System.Drawing.Point(496, 95)
        Me.CreateTextBox7.Name = "CreateTextBox7"
        Me.CreateTextBox7.ShowUpDown = True
        Me.CreateTextBox7.Size = New System.Drawing.Size(80, 23)
        Me.CreateTextBox7.TabIndex = 8
        '
        'CreateTextBox6
        '
        Me.CreateTextBox6.CustomFormat = "dd-MM-yyyy"
        Me.CreateTextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CreateTextBox6.Location = New System.Drawing.Point(496, 55)
        Me.CreateTextBox6.Name = "CreateTextBox6"
        Me.CreateTextBox6.Size = New System.Drawing.Size(104, 23)
        Me.CreateTextBox6.TabIndex = 7
        Me.CreateTextBox6.Value = New Date(2013, 8, 4, 0, 0, 0, 0)
        '
        'CreateTextBox3
        '
        Me.CreateTextBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CreateTextBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CreateTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox3.FormattingEnabled = True
        Me.CreateTextBox3.Items.AddRange(New Object() {"Anaesthesia", "Cancer", "Dentistry", "Dermatology", "Diagnostic Imaging", "Dietetics", "Emergency", "Endocrinology", "General Practitioner", "Heart", "Laboratory Medicine", "Medical Social Work", "Nursing", "Obstetrics & Gynaecology", "Oncology", "Ophthalmology", "Otolaryngology (ENT)", "Paediatrics", "Pathology", "Pharmacy", "Psychology", "Urology"})
        Me.CreateTextBox3.Location = New System.Drawing.Point(184, 135)
        Me.CreateTextBox3.MaxLength = 30
        Me.CreateTextBox3.Name = "CreateTextBox3"
        Me.CreateTextBox3.Size = New System.Drawing.Size(182, 24)
        Me.CreateTextBox3.TabIndex = 4
        '
        'CreateLabel10
        '
        Me.CreateLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel10.Location = New System.Drawing.Point(380, 216)
        Me.CreateLabel10.Name = "CreateLabel10"
        Me.CreateLabel10.Size = New System.Drawing.Size(116, 23)
        Me.CreateLabel10.TabIndex = 21
        Me.CreateLabel10.Text = "Doctor's Name:"
        Me.CreateLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel9
        '
        Me.CreateLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel9.Location = New System.Drawing.Point(389, 176)
        Me.CreateLabel9.Name = "CreateLabel9"
        Me.CreateLabel9.Size = New System.Drawing.Size(107, 20)
        Me.CreateLabel9.TabIndex = 20
        Me.CreateLabel9.Text = "Medical Issue:"
        Me.CreateLabel9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel8
        '
        Me.CreateLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel8.Location = New System.Drawing.Point(392, 136)
        Me.CreateLabel8.Name = "CreateLabel8"
        Me.CreateLabel8.Size = New System.Drawing.Size(104, 20)
        Me.CreateLabel8.TabIndex = 19
        Me.CreateLabel8.Text = "Timestamp:"
        Me.CreateLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel7
        '
        Me.CreateLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel7.Location = New System.Drawing.Point(406, 96)
        Me.CreateLabel7.Name = "CreateLabel7"
        Me.CreateLabel7.Size = New System.Drawing.Size(90, 20)
        Me.CreateLabel7.TabIndex = 18
        Me.CreateLabel7.Text = "Appt. Time:"
        Me.CreateLabel7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel6
        '
        Me.CreateLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel6.Location = New System.Drawing.Point(409, 56)
        Me.CreateLabel6.Name = "CreateLabel6"
        Me.CreateLabel6.Size = New System.Drawing.Size(87, 23)
        Me.CreateLabel6.TabIndex = 17
        Me.CreateLabel6.Text = "Appt. Date:"
        Me.CreateLabel6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel5
        '
        Me.CreateLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel5.Location = New System.Drawing.Point(94, 216)
        Me.CreateLabel5.Name = "CreateLabel5"
        Me.CreateLabel5.Size = New System.Drawing.Size(90, 23)
        Me.CreateLabel5.TabIndex = 16
        Me.CreateLabel5.Text = "Remarks:"
        Me.CreateLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel4
        '
        Me.CreateLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel4.Location = New System.Drawing.Point(91, 176)
        Me.CreateLabel4.Name = "CreateLabel4"
        Me.CreateLabel4.Size = New System.Drawing.Size(93, 23)
        Me.CreateLabel4.TabIndex = 15
        Me.CreateLabel4.Text = "Location:"
        Me.CreateLabel4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel3
        '
        Me.CreateLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel3.Location = New System.Drawing.Point(91, 136)
        Me.CreateLabel3.Name = "CreateLabel3"
        Me.CreateLabel3.Size = New System.Drawing.Size(93, 23)
        Me.CreateLabel3.TabIndex = 14
        Me.CreateLabel3.Text = "Department:"
        Me.CreateLabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel2
        '
        Me.CreateLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel2.Location = New System.Drawing.Point(88, 96)
        Me.CreateLabel2.Name = "CreateLabel2"
        Me.CreateLabel2.Size = New System.Drawing.Size(96, 23)
        Me.CreateLabel2.TabIndex = 13
        Me.CreateLabel2.Text = "Last name:"
        Me.CreateLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateLabel1
        '
        Me.CreateLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateLabel1.Location = New System.Drawing.Point(66, 56)
        Me.CreateLabel1.Name = "CreateLabel1"
        Me.CreateLabel1.Size = New System.Drawing.Size(118, 20)
        Me.CreateLabel1.TabIndex = 12
        Me.CreateLabel1.Text = "First name:"
        Me.CreateLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CreateTextBox10
        '
        Me.CreateTextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox10.Location = New System.Drawing.Point(496, 215)
        Me.CreateTextBox10.MaxLength = 50
        Me.CreateTextBox10.Name = "CreateTextBox10"
        Me.CreateTextBox10.Size = New System.Drawing.Size(154, 23)
        Me.CreateTextBox10.TabIndex = 11
        '
        'CreateTextBox9
        '
        Me.CreateTextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox9.Location = New System.Drawing.Point(496, 175)
        Me.CreateTextBox9.MaxLength = 50
        Me.CreateTextBox9.Name = "CreateTextBox9"
        Me.CreateTextBox9.Size = New System.Drawing.Size(154, 23)
        Me.CreateTextBox9.TabIndex = 10
        '
        'CreateTextBox8
        '
        Me.CreateTextBox8.Enabled = False
        Me.CreateTextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox8.Location = New System.Drawing.Point(496, 135)
        Me.CreateTextBox8.MaxLength = 25
        Me.CreateTextBox8.Name = "CreateTextBox8"
        Me.CreateTextBox8.Size = New System.Drawing.Size(154, 23)
        Me.CreateTextBox8.TabIndex = 9
        Me.CreateTextBox8.TabStop = False
        Me.CreateTextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CreateTextBox5
        '
        Me.CreateTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox5.Location = New System.Drawing.Point(184, 215)
        Me.CreateTextBox5.MaxLength = 50
        Me.CreateTextBox5.Name = "CreateTextBox5"
        Me.CreateTextBox5.Size = New System.Drawing.Size(154, 23)
        Me.CreateTextBox5.TabIndex = 6
        Me.CreateTextBox5.Text = "None"
        '
        'CreateTextBox4
        '
        Me.CreateTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox4.Location = New System.Drawing.Point(184, 175)
        Me.CreateTextBox4.MaxLength = 50
        Me.CreateTextBox4.Name = "CreateTextBox4"
        Me.CreateTextBox4.Size = New System.Drawing.Size(154, 23)
        Me.CreateTextBox4.TabIndex = 5
        '
        'CreateTextBox2
        '
        Me.CreateTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox2.Location = New System.Drawing.Point(184, 95)
        Me.CreateTextBox2.MaxLength = 25
        Me.CreateTextBox2.Name = "CreateTextBox2"
        Me.CreateTextBox2.Size = New System.Drawing.Size(154, 23)
        Me.CreateTextBox2.TabIndex = 3
        '
        'CreateTextBox1
        '
        Me.CreateTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateTextBox1.Location = New System.Drawing.Point(184, 55)
        Me.CreateTextBox1.MaxLength = 25
        Me.CreateTextBox1.Name = "CreateTextBox1"
        Me.CreateTextBox1.Size = New System.Drawing.Size(154, 23)
        Me.CreateTextBox1.TabIndex = 2
        '
        'CreateButton1
        '
        Me.CreateButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateButton1.Location = New System.Drawing.Point(223, 281)
        Me.CreateButton1.Name = "CreateButton1"
        Me.CreateButton1.Size = New System.Drawing.Size(309, 39)
        Me.CreateButton1.TabIndex = 12
        Me.CreateButton1.Text = "Create appointment"
        Me.CreateButton1.UseVisualStyleBackColor = True
        '
        'CreatePictureBox1
        '
        Me.CreatePictureBox1.Image = CType(resources.GetObject("CreatePictureBox1.Image"), System.Drawing.Image)
        Me.CreatePictureBox1.Location = New System.Drawing.Point(675, 13)
        Me.CreatePictureBox1.Name = "CreatePictureBox1"
        Me.CreatePictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.CreatePictureBox1.TabIndex = 0
        Me.CreatePictureBox1.TabStop = False
        '
        'EditTab
        '
        Me.EditTab.Controls.Add(Me.ColorListBox1)
        Me.EditTab.Controls.Add(Me.EditButton3)
        Me.EditTab.Controls.Add(Me.EditButton2)
        Me.EditTab.Controls.Add(Me.EditingFields)
        Me.EditTab.Controls.Add(Me.EditButton1)
        Me.EditTab.Controls.Add(Me.EditPictureBox1)
        Me.EditTab.Location = New System.Drawing.Point(4, 27)
        Me.EditTab.Name = "EditTab"
        Me.EditTab.Padding = New System.Windows.Forms.Padding(3)
        Me.EditTab.Size = New System.Drawing.Size(754, 340)
        Me.EditTab.TabIndex = 1
        Me.EditTab.Text = "      Edit appointment      "
        Me.EditTab.UseVisualStyleBackColor = True
        '
        'ColorListBox1
        '
        Me.ColorListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ColorListBox1.FormattingEnabled = True
        Me.ColorListBox1.ItemHeight = 28
        Me.ColorListBox1.Location = New System.Drawing.Point(40, 20)
        Me.ColorListBox1.Name = "ColorListBox1"
        Me.ColorListBox1.ScrollAlwaysVisible = True
        Me.ColorListBox1.SelectedItem = Nothing
        Me.ColorListBox1.ShowImages = False
        Me.ColorListBox1.Size = New System.Drawing.Size(242, 116)
        Me.ColorListBox1.TabIndex = 31
        '
        'EditButton3
        '
        Me.EditButton3.Enabled = False
        Me.EditButton3.Location = New System.Drawing.Point(431, 55)
        Me.EditButton3.Name = "EditButton3"
        Me.EditButton3.Size = New System.Drawing.Size(119, 44)
        Me.EditButton3.TabIndex = 30
        Me.EditButton3.Text = "Delete appointment"
        Me.EditButton3.UseVisualStyleBackColor = True
        '
        'EditButton2
        '
        Me.EditButton2.Enabled = False
        Me.EditButton2.Location = New System.Drawing.Point(563, 48)
        Me.EditButton2.Name = "EditButton2"
        Me.EditButton2.Size = New System.Drawing.Size(103, 58)
        Me.EditButton2.TabIndex = 29
        Me.EditButton2.Text = "Save and Submit changes"
        Me.EditButton2.UseVisualStyleBackColor = True
        '
        'EditingFields
        '
        Me.EditingFields.Controls.Add(Me.EditTextBox1)
        Me.EditingFields.Controls.Add(Me.EditTextBox7)
        Me.EditingFields.Controls.Add(Me.EditTextBox2)
        Me.EditingFields.Controls.Add(Me.EditTextBox6)
        Me.EditingFields.Controls.Add(Me.EditTextBox4)
        Me.EditingFields.Controls.Add(Me.EditTextBox3)
        Me.EditingFields.Controls.Add(Me.EditTextBox5)
        Me.EditingFields.Controls.Add(Me.EditLabel10)
        Me.EditingFields.Controls.Add(Me.EditTextBox8)
        Me.EditingFields.Controls.Add(Me.EditLabel9)
        Me.EditingFields.Controls.Add(Me.EditTextBox9)
        Me.EditingFields.Controls.Add(Me.EditLabel8)
        Me.EditingFields.Controls.Add(Me.EditTextBox10)
        Me.EditingFields.Controls.Add(Me.EditLabel7)
        Me.EditingFields.Controls.Add(Me.EditLabel1)
        Me.EditingFields.Controls.Add(Me.EditLabel6)
        Me.EditingFields.Controls.Add(Me.EditLabel2)
        Me.EditingFields.Controls.Add(Me.EditLabel5)
        Me.EditingFields.Controls.Add(Me.EditLabel3)
        Me.EditingFields.Controls.Add(Me.EditLabel4)
        Me.EditingFields.Enabled = False
        Me.EditingFields.Location = New System.Drawing.Point(26, 154)
        Me.EditingFields.Name = "EditingFields"
        Me.EditingFields.Size = New System.Drawing.Size(700, 175)
        Me.EditingFields.TabIndex = 28
        Me.EditingFields.TabStop = False
        Me.EditingFields.Text = "Editing Fields"
        '
        'EditTextBox1
        '
        Me.EditTextBox1.Location = New System.Drawing.Point(153, 22)
        Me.EditTextBox1.Name = "EditTextBox1"
        Me.EditTextBox1.Size = New System.Drawing.Size(154, 21)
        Me.EditTextBox1.TabIndex = 3
        '
        'EditTextBox7
        '
        Me.EditTextBox7.CustomFormat = "h:mm tt"
        Me.EditTextBox7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EditTextBox7.Location = New System.Drawing.Point(460, 52)
        Me.EditTextBox7.Name = "EditTextBox7"
        Me.EditTextBox7.ShowUpDown = True
        Me.EditTextBox7.Size = New System.Drawing.Size(78, 21)
        Me.EditTextBox7.TabIndex = 27
        '
        'EditTextBox2
        '
        Me.EditTextBox2.Location = New System.Drawing.Point(153, 52)
        Me.EditTextBox2.Name = "EditTextBox2"
        Me.EditTextBox2.Size = New System.Drawing.Size(154, 21)
        Me.EditTextBox2.TabIndex = 4
        '
        'EditTextBox6
        '
        Me.EditTextBox6.CustomFormat = "dd-MM-yyyy"
        Me.EditTextBox6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EditTextBox6.Location = New System.Drawing.Point(460, 22)
        Me.EditTextBox6.Name = "EditTextBox6"
        Me.EditTextBox6.Size = New System.Drawing.Size(100, 21)
        Me.EditTextBox6.TabIndex = 26
        Me.EditTextBox6.Value = New Date(2013, 8, 4, 0, 0, 0, 0)
        '
        'EditTextBox4
        '
        Me.EditTextBox4.Location = New System.Drawing.Point(153, 112)
        Me.EditTextBox4.Name = "EditTextBox4"
        Me.EditTextBox4.Size = New System.Drawing.Size(154, 21)
        Me.EditTextBox4.TabIndex = 6
        '
        'EditTextBox3
        '
        Me.EditTextBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.EditTextBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.EditTextBox3.FormattingEnabled = True
        Me.EditTextBox3.Items.AddRange(New Object() {"Anaesthesia", "Cancer", "Dentistry", "Dermatology", "Diagnostic Imaging", "Dietetics", "Emergency", "Endocrinology", "General Practitioner", "Heart", "Laboratory Medicine", "Medical Social Work", "Nursing", "Obstetrics & Gynaecology", "Oncology", "Ophthalmology", "Otolaryngology (ENT)", "Paediatrics", "Pathology", "Pharmacy", "Psychology", "Urology"})
        Me.EditTextBox3.Location = New System.Drawing.Point(153, 82)
        Me.EditTextBox3.Name = "EditTextBox3"
        Me.EditTextBox3.Size = New System.Drawing.Size(154, 23)
        Me.EditTextBox3.TabIndex = 25
        '
        'EditTextBox5
        '
        Me.EditTextBox5.Location = New System.Drawing.Point(153, 142)
        Me.EditTextBox5.Name = "EditTextBox5"
        Me.EditTextBox5.Size = New System.Drawing.Size(154, 21)
        Me.EditTextBox5.TabIndex = 7
        '
        'EditLabel10
        '
        Me.EditLabel10.Location = New System.Drawing.Point(339, 143)
        Me.EditLabel10.Name = "EditLabel10"
        Me.EditLabel10.Size = New System.Drawing.Size(120, 16)
        Me.EditLabel10.TabIndex = 24
        Me.EditLabel10.Text = "Doctor's Name:"
        Me.EditLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditTextBox8
        '
        Me.EditTextBox8.Enabled = False
        Me.EditTextBox8.Location = New System.Drawing.Point(460, 83)
        Me.EditTextBox8.Name = "EditTextBox8"
        Me.EditTextBox8.Size = New System.Drawing.Size(154, 21)
        Me.EditTextBox8.TabIndex = 10
        '
        'EditLabel9
        '
        Me.EditLabel9.Location = New System.Drawing.Point(359, 113)
        Me.EditLabel9.Name = "EditLabel9"
        Me.EditLabel9.Size = New System.Drawing.Size(100, 16)
        Me.EditLabel9.TabIndex = 23
        Me.EditLabel9.Text = "Medical Issue:"
        Me.EditLabel9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditTextBox9
        '
        Me.EditTextBox9.Location = New System.Drawing.Point(460, 112)
        Me.EditTextBox9.Name = "EditTextBox9"
        Me.EditTextBox9.Size = New System.Drawing.Size(154, 21)
        Me.EditTextBox9.TabIndex = 11
        '
        'EditLabel8
        '
        Me.EditLabel8.Location = New System.Drawing.Point(379, 84)
        Me.EditLabel8.Name = "EditLabel8"
        Me.EditLabel8.Size = New System.Drawing.Size(80, 16)
        Me.EditLabel8.TabIndex = 22
        Me.EditLabel8.Text = "Timestamp:"
        Me.EditLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditTextBox10
        '
        Me.EditTextBox10.Location = New System.Drawing.Point(460, 142)
        Me.EditTextBox10.Name = "EditTextBox10"
        Me.EditTextBox10.Size = New System.Drawing.Size(154, 21)
        Me.EditTextBox10.TabIndex = 12
        '
        'EditLabel7
        '
        Me.EditLabel7.Location = New System.Drawing.Point(376, 53)
        Me.EditLabel7.Name = "EditLabel7"
        Me.EditLabel7.Size = New System.Drawing.Size(83, 19)
        Me.EditLabel7.TabIndex = 21
        Me.EditLabel7.Text = "Appt. Time:"
        Me.EditLabel7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditLabel1
        '
        Me.EditLabel1.Location = New System.Drawing.Point(57, 23)
        Me.EditLabel1.Name = "EditLabel1"
        Me.EditLabel1.Size = New System.Drawing.Size(96, 16)
        Me.EditLabel1.TabIndex = 15
        Me.EditLabel1.Text = "First name:"
        Me.EditLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditLabel6
        '
        Me.EditLabel6.Location = New System.Drawing.Point(373, 23)
        Me.EditLabel6.Name = "EditLabel6"
        Me.EditLabel6.Size = New System.Drawing.Size(86, 16)
        Me.EditLabel6.TabIndex = 20
        Me.EditLabel6.Text = "Appt. Date:"
        Me.EditLabel6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditLabel2
        '
        Me.EditLabel2.Location = New System.Drawing.Point(60, 53)
        Me.EditLabel2.Name = "EditLabel2"
        Me.EditLabel2.Size = New System.Drawing.Size(93, 16)
        Me.EditLabel2.TabIndex = 16
        Me.EditLabel2.Text = "Last name:"
        Me.EditLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditLabel5
        '
        Me.EditLabel5.Location = New System.Drawing.Point(82, 143)
        Me.EditLabel5.Name = "EditLabel5"
        Me.EditLabel5.Size = New System.Drawing.Size(71, 16)
        Me.EditLabel5.TabIndex = 19
        Me.EditLabel5.Text = "Remarks:"
        Me.EditLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditLabel3
        '
        Me.EditLabel3.Location = New System.Drawing.Point(39, 83)
        Me.EditLabel3.Name = "EditLabel3"
        Me.EditLabel3.Size = New System.Drawing.Size(114, 17)
        Me.EditLabel3.TabIndex = 17
        Me.EditLabel3.Text = "Department:"
        Me.EditLabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditLabel4
        '
        Me.EditLabel4.Location = New System.Drawing.Point(79, 113)
        Me.EditLabel4.Name = "EditLabel4"
        Me.EditLabel4.Size = New System.Drawing.Size(74, 16)
        Me.EditLabel4.TabIndex = 18
        Me.EditLabel4.Text = "Location:"
        Me.EditLabel4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EditButton1
        '
        Me.EditButton1.Location = New System.Drawing.Point(299, 55)
        Me.EditButton1.Name = "EditButton1"
        Me.EditButton1.Size = New System.Drawing.Size(119, 44)
        Me.EditButton1.TabIndex = 2
        Me.EditButton1.Text = "Show appointments"
        Me.EditButton1.UseVisualStyleBackColor = True
        '
        'EditPictureBox1
        '
        Me.EditPictureBox1.Image = CType(resources.GetObject("EditPictureBox1.Image"), System.Drawing.Image)
        Me.EditPictureBox1.Location = New System.Drawing.Point(675, 13)
        Me.EditPictureBox1.Name = "EditPictureBox1"
        Me.EditPictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.EditPictureBox1.TabIndex = 0
        Me.EditPictureBox1.TabStop = False
        '
        'SettingsTab
        '
        Me.SettingsTab.Controls.Add(Me.ResetPictureBox1)
        Me.SettingsTab.Controls.Add(Me.ResetButton2)
        Me.SettingsTab.Controls.Add(Me.ResetButton1)
        Me.SettingsTab.Controls.Add(Me.ApplicationSettings)
        Me.SettingsTab.Controls.Add(Me.FTPSettings)
        Me.SettingsTab.Location = New System.Drawing.Point(4, 27)
        Me.SettingsTab.Name = "SettingsTab"
        Me.SettingsTab.Size = New System.Drawing.Size(754, 340)
        Me.SettingsTab.TabIndex = 2
        Me.SettingsTab.Text = "      Settings      "
        Me.SettingsTab.UseVisualStyleBackColor = True
        '
        'ResetPictureBox1
        '
        Me.ResetPictureBox1.Image = CType(resources.GetObject("ResetPictureBox1.Image"), System.Drawing.Image)
        Me.ResetPictureBox1.Location = New System.Drawing.Point(611, 148)
        Me.ResetPictureBox1.Name = "ResetPictureBox1"
        Me.ResetPictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.ResetPictureBox1.TabIndex = 5
        Me.ResetPictureBox1.TabStop = False
        '
        'ResetButton2
        '
        Me.ResetButton2.Location = New System.Drawing.Point(551, 241)
        Me.ResetButton2.Name = "ResetButton2"
        Me.ResetButton2.Size = New System.Drawing.Size(180, 47)
        Me.ResetButton2.TabIndex = 4
        Me.ResetButton2.TabStop = False
        Me.ResetButton2.Text = "Reset application settings"
        Me.ResetButton2.UseVisualStyleBackColor = True
        '
        'ResetButton1
        '
        Me.ResetButton1.Location = New System.Drawing.Point(551, 68)
        Me.ResetButton1.Name = "ResetButton1"
        Me.ResetButton1.Size = New System.Drawing.Size(180, 49)
        Me.ResetButton1.TabIndex = 3
        Me.ResetButton1.TabStop = False
        Me.ResetButton1.Text = "Reset FTP settings"
        Me.ResetButton1.UseVisualStyleBackColor = True
        '
        'ApplicationSettings
        '
        Me.ApplicationSettings.Controls.Add(Me.AppCheckBox2)
        Me.ApplicationSettings.Controls.Add(Me.AppPictureBox1)
        Me.ApplicationSettings.Controls.Add(Me.AppButton1)
        Me.ApplicationSettings.Controls.Add(Me.AppTextBox1)
        Me.ApplicationSettings.Controls.Add(Me.AppLabel2)
        Me.ApplicationSettings.Controls.Add(Me.AppCheckBox1)
        Me.ApplicationSettings.Controls.Add(Me.AppLabel1)
        Me.ApplicationSettings.Location = New System.Drawing.Point(29, 190)
        Me.ApplicationSettings.Name = "ApplicationSettings"
        Me.ApplicationSettings.Size = New System.Drawing.Size(486, 140)
        Me.ApplicationSettings.TabIndex = 2
        Me.ApplicationSettings.TabStop = False
        Me.ApplicationSettings.Text = "Application Settings"
        '
        'AppCheckBox2
        '
        Me.AppCheckBox2.AutoSize = True
        Me.AppCheckBox2.Location = New System.Drawing.Point(27, 62)
        Me.AppCheckBox2.Name = "AppCheckBox2"
        Me.AppCheckBox2.Size = New System.Drawing.Size(236, 19)
        Me.AppCheckBox2.TabIndex = 5
        Me.AppCheckBox2.Text = "Allow other unique identifier than NRIC"
        Me.AppCheckBox2.UseVisualStyleBackColor = True
        '
        'AppPictureBox1
        '
        Me.AppPictureBox1.Image = CType(resources.GetObject("AppPictureBox1.Image"), System.Drawing.Image)
        Me.AppPictureBox1.Location = New System.Drawing.Point(392, 21)
        Me.AppPictureBox1.Name = "AppPictureBox1"
        Me.AppPictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.AppPictureBox1.TabIndex = 8
        Me.AppPictureBox1.TabStop = False
        '
        'AppButton1
        '
        Me.AppButton1.Location = New System.Drawing.Point(417, 99)
        Me.AppButton1.Name = "AppButton1"
        Me.AppButton1.Size = New System.Drawing.Size(27, 23)
        Me.AppButton1.TabIndex = 6
        Me.AppButton1.Text = "..."
        Me.AppButton1.UseVisualStyleBackColor = True
        '
        'AppTextBox1
        '
        Me.AppTextBox1.Location = New System.Drawing.Point(127, 101)
        Me.AppTextBox1.Name = "AppTextBox1"
        Me.AppTextBox1.ReadOnly = True
        Me.AppTextBox1.Size = New System.Drawing.Size(284, 21)
        Me.AppTextBox1.TabIndex = 6
        Me.AppTextBox1.TabStop = False
        Me.AppTextBox1.Text = "D:\Meltarex"
        '
        'AppLabel2
        '
        Me.AppLabel2.AutoSize = True
        Me.AppLabel2.Location = New System.Drawing.Point(37, 104)
        Me.AppLabel2.Name = "AppLabel2"
        Me.AppLabel2.Size = New System.Drawing.Size(89, 15)
        Me.AppLabel2.TabIndex = 5
        Me.AppLabel2.Text = "Local directory:"
        '
        'AppCheckBox1
        '
        Me.AppCheckBox1.AutoCheck = False
        Me.AppCheckBox1.AutoSize = True
        Me.AppCheckBox1.Location = New System.Drawing.Point(27, 30)
        Me.AppCheckBox1.Name = "AppCheckBox1"
        Me.AppCheckBox1.Size = New System.Drawing.Size(119, 19)
        Me.AppCheckBox1.TabIndex = 4
        Me.AppCheckBox1.Text = "Use offline mode"
        Me.AppCheckBox1.UseVisualStyleBackColor = True
        '
        'AppLabel1
        '
        Me.AppLabel1.Location = New System.Drawing.Point(153, 17)
        Me.AppLabel1.Name = "AppLabel1"
        Me.AppLabel1.Size = New System.Drawing.Size(223, 42)
        Me.AppLabel1.TabIndex = 3
        Me.AppLabel1.Text = "Application will only generate Offline QR and does not upload to server"
        Me.AppLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FTPSettings
        '
        Me.FTPSettings.Controls.Add(Me.FTPButton2)
        Me.FTPSettings.Controls.Add(Me.FTPButton1)
        Me.FTPSettings.Controls.Add(Me.FTPLabel1)
        Me.FTPSettings.Controls.Add(Me.FTPPictureBox1)
        Me.FTPSettings.Controls.Add(Me.FTPLabel2)
        Me.FTPSettings.Controls.Add(Me.FTPLabel3)
        Me.FTPSettings.Controls.Add(Me.FTPTextBox1)
        Me.FTPSettings.Controls.Add(Me.FTPTextBox2)
        Me.FTPSettings.Controls.Add(Me.FTPTextBox3)
        Me.FTPSettings.Location = New System.Drawing.Point(29, 22)
        Me.FTPSettings.Name = "FTPSettings"
        Me.FTPSettings.Size = New System.Drawing.Size(486, 144)
        Me.FTPSettings.TabIndex = 1
        Me.FTPSettings.TabStop = False
        Me.FTPSettings.Text = "FTP Settings"
        '
        'FTPButton2
        '
        Me.FTPButton2.Location = New System.Drawing.Point(228, 101)
        Me.FTPButton2.Name = "FTPButton2"
        Me.FTPButton2.Size = New System.Drawing.Size(135, 23)
        Me.FTPButton2.TabIndex = 11
        Me.FTPButton2.TabStop = False
        Me.FTPButton2.Text = "Apply FTP Settings"
        Me.FTPButton2.UseVisualStyleBackColor = True
        '
        'FTPButton1
        '
        Me.FTPButton1.Location = New System.Drawing.Point(228, 69)
        Me.FTPButton1.Name = "FTPButton1"
        Me.FTPButton1.Size = New System.Drawing.Size(135, 23)
        Me.FTPButton1.TabIndex = 3
        Me.FTPButton1.TabStop = False
        Me.FTPButton1.Text = "Test connection"
        Me.FTPButton1.UseVisualStyleBackColor = True
        '
        'FTPLabel1
        '
        Me.FTPLabel1.Location = New System.Drawing.Point(9, 35)
        Me.FTPLabel1.Name = "FTPLabel1"
        Me.FTPLabel1.Size = New System.Drawing.Size(82, 23)
        Me.FTPLabel1.TabIndex = 6
        Me.FTPLabel1.Text = "Server link:"
        Me.FTPLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FTPPictureBox1
        '
        Me.FTPPictureBox1.Image = CType(resources.GetObject("FTPPictureBox1.Image"), System.Drawing.Image)
        Me.FTPPictureBox1.InitialImage = Nothing
        Me.FTPPictureBox1.Location = New System.Drawing.Point(392, 65)
        Me.FTPPictureBox1.Name = "FTPPictureBox1"
        Me.FTPPictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.FTPPictureBox1.TabIndex = 0
        Me.FTPPictureBox1.TabStop = False
        '
        'FTPLabel2
        '
        Me.FTPLabel2.Location = New System.Drawing.Point(12, 64)
        Me.FTPLabel2.Name = "FTPLabel2"
        Me.FTPLabel2.Size = New System.Drawing.Size(79, 23)
        Me.FTPLabel2.TabIndex = 7
        Me.FTPLabel2.Text = "User name:"
        Me.FTPLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FTPLabel3
        '
        Me.FTPLabel3.Location = New System.Drawing.Point(15, 92)
        Me.FTPLabel3.Name = "FTPLabel3"
        Me.FTPLabel3.Size = New System.Drawing.Size(76, 23)
        Me.FTPLabel3.TabIndex = 8
        Me.FTPLabel3.Text = "Password:"
        Me.FTPLabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FTPTextBox1
        '
        Me.FTPTextBox1.Location = New System.Drawing.Point(97, 32)
        Me.FTPTextBox1.Name = "FTPTextBox1"
        Me.FTPTextBox1.Size = New System.Drawing.Size(362, 21)
        Me.FTPTextBox1.TabIndex = 1
        '
        'FTPTextBox2
        '
        Me.FTPTextBox2.Location = New System.Drawing.Point(97, 61)
        Me.FTPTextBox2.Name = "FTPTextBox2"
        Me.FTPTextBox2.Size = New System.Drawing.Size(100, 21)
        Me.FTPTextBox2.TabIndex = 2
        '
        'FTPTextBox3
        '
        Me.FTPTextBox3.Location = New System.Drawing.Point(97, 89)
        Me.FTPTextBox3.Name = "FTPTextBox3"
        Me.FTPTextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.FTPTextBox3.Size = New System.Drawing.Size(100, 21)
        Me.FTPTextBox3.TabIndex = 3
        '
        'AboutTab
        '
        Me.AboutTab.Controls.Add(Me.AboutGroupBox2)
        Me.AboutTab.Controls.Add(Me.AboutGroupBox1)
        Me.AboutTab.Controls.Add(Me.AboutLabel3)
        Me.AboutTab.Controls.Add(Me.AboutLabel1)
        Me.AboutTab.Controls.Add(Me.AboutPictureBox2)
        Me.AboutTab.Controls.Add(Me.AboutPictureBox1)
        Me.AboutTab.Location = New System.Drawing.Point(4, 27)
        Me.AboutTab.Name = "AboutTab"
        Me.AboutTab.Size = New System.Drawing.Size(754, 340)
        Me.AboutTab.TabIndex = 3
        Me.AboutTab.Text = "      About      "
        Me.AboutTab.UseVisualStyleBackColor = True
        '
        'AboutGroupBox2
        '
        Me.AboutGroupBox2.Controls.Add(Me.TextBox1)
        Me.AboutGroupBox2.Location = New System.Drawing.Point(30, 202)
        Me.AboutGroupBox2.Name = "AboutGroupBox2"
        Me.AboutGroupBox2.Size = New System.Drawing.Size(377, 126)
        Me.AboutGroupBox2.TabIndex = 9
        Me.AboutGroupBox2.TabStop = False
        Me.AboutGroupBox2.Text = "License Information"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(17, 27)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.ShortcutsEnabled = False
        Me.TextBox1.Size = New System.Drawing.Size(344, 85)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'AboutGroupBox1
        '
        Me.AboutGroupBox1.Controls.Add(Me.AboutLinkLabel2)
        Me.AboutGroupBox1.Controls.Add(Me.AboutLinkLabel1)
        Me.AboutGroupBox1.Controls.Add(Me.AboutLabel5)
        Me.AboutGroupBox1.Controls.Add(Me.AboutLabel4)
        Me.AboutGroupBox1.Controls.Add(Me.AboutLabel2)
        Me.AboutGroupBox1.Location = New System.Drawing.Point(460, 202)
        Me.AboutGroupBox1.Name = "AboutGroupBox1"
        Me.AboutGroupBox1.Size = New System.Drawing.Size(266, 126)
        Me.AboutGroupBox1.TabIndex = 8
        Me.AboutGroupBox1.TabStop = False
        Me.AboutGroupBox1.Text = "Support"
        '
        'AboutLinkLabel2
        '
        Me.AboutLinkLabel2.AutoSize = True
        Me.AboutLinkLabel2.Location = New System.Drawing.Point(106, 50)
        Me.AboutLinkLabel2.Name = "AboutLinkLabel2"
        Me.AboutLinkLabel2.Size = New System.Drawing.Size(84, 15)
        Me.AboutLinkLabel2.TabIndex = 10
        Me.AboutLinkLabel2.TabStop = True
        Me.AboutLinkLabel2.Text = "Support email"
        '
        'AboutLinkLabel1
        '
        Me.AboutLinkLabel1.AutoSize = True
        Me.AboutLinkLabel1.Location = New System.Drawing.Point(142, 26)
        Me.AboutLinkLabel1.Name = "AboutLinkLabel1"
        Me.AboutLinkLabel1.Size = New System.Drawing.Size(89, 15)
        Me.AboutLinkLabel1.TabIndex = 10
        Me.AboutLinkLabel1.TabStop = True
        Me.AboutLinkLabel1.Text = "Official website"
        '
        'AboutLabel5
        '
        Me.AboutLabel5.AutoSize = True
        Me.AboutLabel5.Location = New System.Drawing.Point(37, 50)
        Me.AboutLabel5.Name = "AboutLabel5"
        Me.AboutLabel5.Size = New System.Drawing.Size(67, 15)
        Me.AboutLabel5.TabIndex = 8
        Me.AboutLabel5.Text = "Contact us:"
        '
        'AboutLabel4
        '
        Me.AboutLabel4.AutoSize = True
        Me.AboutLabel4.Location = New System.Drawing.Point(37, 26)
        Me.AboutLabel4.Name = "AboutLabel4"
        Me.AboutLabel4.Size = New System.Drawing.Size(104, 15)
        Me.AboutLabel4.TabIndex = 7
        Me.AboutLabel4.Text = "More information:"
        '
        'AboutLabel2
        '
        Me.AboutLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutLabel2.Location = New System.Drawing.Point(6, 88)
        Me.AboutLabel2.Name = "AboutLabel2"
        Me.AboutLabel2.Size = New System.Drawing.Size(254, 23)
        Me.AboutLabel2.TabIndex = 3
        Me.AboutLabel2.Text = "Version Number"
        Me.AboutLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AboutLabel3
        '
        Me.AboutLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutLabel3.Location = New System.Drawing.Point(204, 145)
        Me.AboutLabel3.Name = "AboutLabel3"
        Me.AboutLabel3.Size = New System.Drawing.Size(547, 37)
        Me.AboutLabel3.TabIndex = 6
        Me.AboutLabel3.Text = "It is used to create and edit .meltarex files to be used in Meltarex (Android ap" & _
    "plication)"
        '
        'AboutLabel1
        '
        Me.AboutLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutLabel1.Location = New System.Drawing.Point(204, 25)
        Me.AboutLabel1.Name = "AboutLabel1"
        Me.AboutLabel1.Size = New System.Drawing.Size(465, 120)
        Me.AboutLabel1.TabIndex = 5
        Me.AboutLabel1.Text = resources.GetString("AboutLabel1.Text")
        '
        'AboutPictureBox2
        '
        Me.AboutPictureBox2.Image = CType(resources.GetObject("AboutPictureBox2.Image"), System.Drawing.Image)
        Me.AboutPictureBox2.Location = New System.Drawing.Point(15, 13)
        Me.AboutPictureBox2.Name = "AboutPictureBox2"
        Me.AboutPictureBox2.Size = New System.Drawing.Size(183, 183)
        Me.AboutPictureBox2.TabIndex = 4
        Me.AboutPictureBox2.TabStop = False
        '
        'AboutPictureBox1
        '
        Me.AboutPictureBox1.Image = CType(resources.GetObject("AboutPictureBox1.Image"), System.Drawing.Image)
        Me.AboutPictureBox1.Location = New System.Drawing.Point(675, 13)
        Me.AboutPictureBox1.Name = "AboutPictureBox1"
        Me.AboutPictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.AboutPictureBox1.TabIndex = 0
        Me.AboutPictureBox1.TabStop = False
        '
        'AppFolderBrowserDialog1
        '
        Me.AppFolderBrowserDialog1.Description = "Select the directory that you want to use to save your generated .meltarex file"
        '
        'UILabel1
        '
        Me.UILabel1.Location = New System.Drawing.Point(774, 13)
        Me.UILabel1.Name = "UILabel1"
        Me.UILabel1.Size = New System.Drawing.Size(153, 15)
        Me.UILabel1.TabIndex = 6
        Me.UILabel1.Text = "Online QR"
        Me.UILabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UILabel2
        '
        Me.UILabel2.Location = New System.Drawing.Point(774, 369)
        Me.UILabel2.Name = "UILabel2"
        Me.UILabel2.Size = New System.Drawing.Size(153, 17)
        Me.UILabel2.TabIndex = 7
        Me.UILabel2.Text = "Offline QR"
        Me.UILabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UILabel3
        '
        Me.UILabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UILabel3.Location = New System.Drawing.Point(517, 8)
        Me.UILabel3.Name = "UILabel3"
        Me.UILabel3.Size = New System.Drawing.Size(142, 20)
        Me.UILabel3.TabIndex = 8
        Me.UILabel3.Text = "Create appt. for:"
        Me.UILabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UITextBox1
        '
        Me.UITextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UITextBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UITextBox1.Location = New System.Drawing.Point(660, 6)
        Me.UITextBox1.MaxLength = 9
        Me.UITextBox1.Name = "UITextBox1"
        Me.UITextBox1.Size = New System.Drawing.Size(100, 23)
        Me.UITextBox1.TabIndex = 0
        Me.UITextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'UILabel4
        '
        Me.UILabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UILabel4.Location = New System.Drawing.Point(793, 92)
        Me.UILabel4.Name = "UILabel4"
        Me.UILabel4.Size = New System.Drawing.Size(116, 23)
        Me.UILabel4.TabIndex = 9
        Me.UILabel4.Text = "DISABLED"
        Me.UILabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 393)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(955, 23)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.Stretch = False
        Me.StatusStrip1.TabIndex = 12
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButton1.AutoSize = False
        Me.ToolStripDropDownButton1.AutoToolTip = False
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowLastModifiedToolStripMenuItem, Me.PrintQRToolStripMenuItem, Me.UtilitiesToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(13, 21)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        'ShowLastModifiedToolStripMenuItem
        '
        Me.ShowLastModifiedToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ShowLastModifiedToolStripMenuItem.Name = "ShowLastModifiedToolStripMenuItem"
        Me.ShowLastModifiedToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ShowLastModifiedToolStripMenuItem.Text = "Show last modified"
        Me.ShowLastModifiedToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintQRToolStripMenuItem
        '
        Me.PrintQRToolStripMenuItem.Name = "PrintQRToolStripMenuItem"
        Me.PrintQRToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PrintQRToolStripMenuItem.Text = "Print QR"
        '
        'UtilitiesToolStripMenuItem
        '
        Me.UtilitiesToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.UtilitiesToolStripMenuItem.Name = "UtilitiesToolStripMenuItem"
        Me.UtilitiesToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.UtilitiesToolStripMenuItem.Text = "Utilities"
        Me.UtilitiesToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(52, 18)
        Me.ToolStripStatusLabel3.Spring = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(800, 18)
        Me.ToolStripStatusLabel1.Text = "Welcome to Meltarex QR Data Manager"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(52, 18)
        Me.ToolStripStatusLabel2.Spring = True
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.ActiveLinkColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel4.Image = Global.ZendaBex.My.Resources.Resources._1385925708_bullet_green
        Me.ToolStripStatusLabel4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(22, 18)
        Me.ToolStripStatusLabel4.Text = "ToolStripStatusLabel4"
        '
        'Timer3
        '
        Me.Timer3.Interval = 8000
        '
        'OfflineQRGraphic
        '
        Me.OfflineQRGraphic.ErrorCorrectLevel = Gma.QrCodeNet.Encoding.ErrorCorrectionLevel.M
        Me.OfflineQRGraphic.Location = New System.Drawing.Point(777, 216)
        Me.OfflineQRGraphic.Name = "OfflineQRGraphic"
        Me.OfflineQRGraphic.QuietZoneModule = Gma.QrCodeNet.Encoding.Windows.Render.QuietZoneModules.Zero
        Me.OfflineQRGraphic.Size = New System.Drawing.Size(150, 150)
        Me.OfflineQRGraphic.TabIndex = 0
        Me.OfflineQRGraphic.TabStop = False
        Me.OfflineQRGraphic.Text = "SAMPLEOFFLINEDATA"
        '
        'OnlineQRGraphic
        '
        Me.OnlineQRGraphic.ErrorCorrectLevel = Gma.QrCodeNet.Encoding.ErrorCorrectionLevel.Q
        Me.OnlineQRGraphic.Location = New System.Drawing.Point(777, 29)
        Me.OnlineQRGraphic.Name = "OnlineQRGraphic"
        Me.OnlineQRGraphic.QuietZoneModule = Gma.QrCodeNet.Encoding.Windows.Render.QuietZoneModules.Zero
        Me.OnlineQRGraphic.Size = New System.Drawing.Size(150, 150)
        Me.OnlineQRGraphic.TabIndex = 1
        Me.OnlineQRGraphic.TabStop = False
        Me.OnlineQRGraphic.Text = "SAMPLEONLINEDATA"
        '
        'UIPictureBox1
        '
        Me.UIPictureBox1.Image = Global.ZendaBex.My.Resources.Resources.frame
        Me.UIPictureBox1.Location = New System.Drawing.Point(777, 29)
        Me.UIPictureBox1.Name = "UIPictureBox1"
        Me.UIPictureBox1.Size = New System.Drawing.Size(150, 150)
        Me.UIPictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UIPictureBox1.TabIndex = 10
        Me.UIPictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(955, 416)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.UITextBox1)
        Me.Controls.Add(Me.UILabel3)
        Me.Controls.Add(Me.UILabel2)
        Me.Controls.Add(Me.UILabel1)
        Me.Controls.Add(Me.OfflineQRGraphic)
        Me.Controls.Add(Me.MainTabbingControl)
        Me.Controls.Add(Me.OnlineQRGraphic)
        Me.Controls.Add(Me.UILabel4)
        Me.Controls.Add(Me.UIPictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meltarex QR Data Manager"
        Me.MainTabbingControl.ResumeLayout(False)
        Me.CreateTab.ResumeLayout(False)
        Me.CreateTab.PerformLayout()
        CType(Me.CreatePictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditTab.ResumeLayout(False)
        Me.EditingFields.ResumeLayout(False)
        Me.EditingFields.PerformLayout()
        CType(Me.EditPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingsTab.ResumeLayout(False)
        CType(Me.ResetPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ApplicationSettings.ResumeLayout(False)
        Me.ApplicationSettings.PerformLayout()
        CType(Me.AppPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FTPSettings.ResumeLayout(False)
        Me.FTPSettings.PerformLayout()
        CType(Me.FTPPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AboutTab.ResumeLayout(False)
        Me.AboutGroupBox2.ResumeLayout(False)
        Me.AboutGroupBox2.PerformLayout()
        Me.AboutGroupBox1.ResumeLayout(False)
        Me.AboutGroupBox1.PerformLayout()
        CType(Me.AboutPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AboutPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.UIPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
