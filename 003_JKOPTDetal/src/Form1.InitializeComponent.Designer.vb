Partial Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_Zaplac_Netto = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_Rabat_Calosci = New System.Windows.Forms.Button()
        Me.Button_AnulujParagon = New System.Windows.Forms.Button()
        Me.Button_Zaplac = New System.Windows.Forms.Button()
        Me.Label_Zaplac_Brutto = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox_WZ1 = New System.Windows.Forms.GroupBox()
        Me.DGV_Pozycje_WZ1 = New System.Windows.Forms.DataGridView()
        Me.DGV_Pozycje_WZ1_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_Kod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_Dostepne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_Ilosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_JM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_CenaNetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_CenaBrutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_CenaPoRabacie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ1_Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel_Przyciski_Glowne = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Zmien_WZ = New System.Windows.Forms.Button()
        Me.Button_Cena_WZ = New System.Windows.Forms.Button()
        Me.Button_Ilosc_WZ = New System.Windows.Forms.Button()
        Me.Button_Rabat_WZ = New System.Windows.Forms.Button()
        Me.TextBox_Szukaj = New System.Windows.Forms.TextBox()
        Me.Button_przenies_do_WZ = New System.Windows.Forms.Button()
        Me.Button_Usun_WZ = New System.Windows.Forms.Button()
        Me.Button_Dodaj_na_WZ = New System.Windows.Forms.Button()
        Me.GroupBox_WZ2 = New System.Windows.Forms.GroupBox()
        Me.DGV_Pozycje_WZ2 = New System.Windows.Forms.DataGridView()
        Me.DGV_Pozycje_WZ2_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_Kod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_Dostepne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_Ilosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_JM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_CenaNetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_CenaBrutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_CenaPoRabacie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Pozycje_WZ2_Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_Operator = New System.Windows.Forms.Button()
        Me.GroupBox_KNT = New System.Windows.Forms.GroupBox()
        Me.Label_KNT_Adres = New System.Windows.Forms.Label()
        Me.Label_KNT_NIP = New System.Windows.Forms.Label()
        Me.Label_KNT_Nazwa = New System.Windows.Forms.Label()
        Me.Button_KNT_Szczegoly = New System.Windows.Forms.Button()
        Me.Button_KNT = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_Drukuj_WZ1 = New System.Windows.Forms.Button()
        Me.Button_Drukuj_WZ2 = New System.Windows.Forms.Button()
        Me.Button_StanKasy = New System.Windows.Forms.Button()
        Me.Button_Zasoby = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox_WZ1.SuspendLayout()
        CType(Me.DGV_Pozycje_WZ1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Przyciski_Glowne.SuspendLayout()
        Me.GroupBox_WZ2.SuspendLayout()
        CType(Me.DGV_Pozycje_WZ2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_KNT.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.ClientSize = New System.Drawing.Size(0, 0)
        Me._Form_Opcje.Location = New System.Drawing.Point(-32000, -32000)
        Me._Form_Opcje.WindowState = System.Windows.Forms.FormWindowState.Minimized
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 393)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(188, 42)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 345)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(188, 42)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button3.Location = New System.Drawing.Point(3, 297)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(188, 42)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button3"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button4.Location = New System.Drawing.Point(3, 249)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(188, 42)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button4"
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button6)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button7)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button8)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button9)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.BottomUp
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(814, 55)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(198, 438)
        Me.FlowLayoutPanel1.TabIndex = 5
        '
        'Button5
        '
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button5.Location = New System.Drawing.Point(3, 201)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(188, 42)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Button5"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button6.Location = New System.Drawing.Point(3, 153)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(188, 42)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Button6"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button7.Location = New System.Drawing.Point(3, 105)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(188, 42)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "Button7"
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackgroundImage = CType(resources.GetObject("Button8.BackgroundImage"), System.Drawing.Image)
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button8.Location = New System.Drawing.Point(3, 57)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(188, 42)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Button8"
        Me.Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.BackgroundImage = CType(resources.GetObject("Button9.BackgroundImage"), System.Drawing.Image)
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button9.Location = New System.Drawing.Point(3, 9)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(188, 42)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Button9"
        Me.Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button9.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label_Zaplac_Netto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Button_Rabat_Calosci)
        Me.GroupBox1.Controls.Add(Me.Button_AnulujParagon)
        Me.GroupBox1.Controls.Add(Me.Button_Zaplac)
        Me.GroupBox1.Controls.Add(Me.Label_Zaplac_Brutto)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 705)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(796, 76)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(200, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 34)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "2 345,67"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(202, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 23)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Rabat:"
        Me.Label5.Visible = False
        '
        'Label_Zaplac_Netto
        '
        Me.Label_Zaplac_Netto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Zaplac_Netto.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Zaplac_Netto.ForeColor = System.Drawing.Color.Black
        Me.Label_Zaplac_Netto.Location = New System.Drawing.Point(401, 36)
        Me.Label_Zaplac_Netto.Name = "Label_Zaplac_Netto"
        Me.Label_Zaplac_Netto.Size = New System.Drawing.Size(113, 34)
        Me.Label_Zaplac_Netto.TabIndex = 10
        Me.Label_Zaplac_Netto.Text = "0,00"
        Me.Label_Zaplac_Netto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(403, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 23)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Netto:"
        '
        'Button_Rabat_Calosci
        '
        Me.Button_Rabat_Calosci.BackgroundImage = CType(resources.GetObject("Button_Rabat_Calosci.BackgroundImage"), System.Drawing.Image)
        Me.Button_Rabat_Calosci.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Rabat_Calosci.Enabled = False
        Me.Button_Rabat_Calosci.FlatAppearance.BorderSize = 0
        Me.Button_Rabat_Calosci.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Rabat_Calosci.Location = New System.Drawing.Point(98, 10)
        Me.Button_Rabat_Calosci.Name = "Button_Rabat_Calosci"
        Me.Button_Rabat_Calosci.Size = New System.Drawing.Size(96, 60)
        Me.Button_Rabat_Calosci.TabIndex = 8
        Me.Button_Rabat_Calosci.Text = "Rabat" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "całości"
        Me.Button_Rabat_Calosci.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Rabat_Calosci.UseVisualStyleBackColor = True
        '
        'Button_AnulujParagon
        '
        Me.Button_AnulujParagon.BackgroundImage = CType(resources.GetObject("Button_AnulujParagon.BackgroundImage"), System.Drawing.Image)
        Me.Button_AnulujParagon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_AnulujParagon.Enabled = False
        Me.Button_AnulujParagon.FlatAppearance.BorderSize = 0
        Me.Button_AnulujParagon.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_AnulujParagon.Location = New System.Drawing.Point(6, 10)
        Me.Button_AnulujParagon.Name = "Button_AnulujParagon"
        Me.Button_AnulujParagon.Size = New System.Drawing.Size(86, 60)
        Me.Button_AnulujParagon.TabIndex = 7
        Me.Button_AnulujParagon.Text = "Anuluj" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "paragon"
        Me.Button_AnulujParagon.UseVisualStyleBackColor = True
        '
        'Button_Zaplac
        '
        Me.Button_Zaplac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zaplac.BackgroundImage = CType(resources.GetObject("Button_Zaplac.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zaplac.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zaplac.Enabled = False
        Me.Button_Zaplac.FlatAppearance.BorderSize = 0
        Me.Button_Zaplac.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zaplac.Location = New System.Drawing.Point(639, 10)
        Me.Button_Zaplac.Name = "Button_Zaplac"
        Me.Button_Zaplac.Size = New System.Drawing.Size(151, 60)
        Me.Button_Zaplac.TabIndex = 6
        Me.Button_Zaplac.Text = "Zapłać F12"
        Me.Button_Zaplac.UseVisualStyleBackColor = True
        '
        'Label_Zaplac_Brutto
        '
        Me.Label_Zaplac_Brutto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Zaplac_Brutto.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Zaplac_Brutto.ForeColor = System.Drawing.Color.Black
        Me.Label_Zaplac_Brutto.Location = New System.Drawing.Point(520, 36)
        Me.Label_Zaplac_Brutto.Name = "Label_Zaplac_Brutto"
        Me.Label_Zaplac_Brutto.Size = New System.Drawing.Size(113, 34)
        Me.Label_Zaplac_Brutto.TabIndex = 1
        Me.Label_Zaplac_Brutto.Text = "0,00"
        Me.Label_Zaplac_Brutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(522, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Brutto:"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 12)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox_WZ1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel_Przyciski_Glowne)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_WZ2)
        Me.SplitContainer1.Size = New System.Drawing.Size(796, 694)
        Me.SplitContainer1.SplitterDistance = 473
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox_WZ1
        '
        Me.GroupBox_WZ1.BackgroundImage = CType(resources.GetObject("GroupBox_WZ1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox_WZ1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox_WZ1.Controls.Add(Me.DGV_Pozycje_WZ1)
        Me.GroupBox_WZ1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_WZ1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_WZ1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox_WZ1.Name = "GroupBox_WZ1"
        Me.GroupBox_WZ1.Size = New System.Drawing.Size(796, 429)
        Me.GroupBox_WZ1.TabIndex = 10
        Me.GroupBox_WZ1.TabStop = False
        Me.GroupBox_WZ1.Text = "Pozycje paragonu (WZ 1)"
        '
        'DGV_Pozycje_WZ1
        '
        Me.DGV_Pozycje_WZ1.AllowUserToAddRows = False
        Me.DGV_Pozycje_WZ1.AllowUserToDeleteRows = False
        Me.DGV_Pozycje_WZ1.AllowUserToResizeColumns = False
        Me.DGV_Pozycje_WZ1.AllowUserToResizeRows = False
        Me.DGV_Pozycje_WZ1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Pozycje_WZ1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DGV_Pozycje_WZ1.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Pozycje_WZ1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Pozycje_WZ1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Pozycje_WZ1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Pozycje_WZ1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Pozycje_WZ1_id, Me.DGV_Pozycje_WZ1_Kod, Me.DGV_Pozycje_WZ1_Nazwa, Me.DGV_Pozycje_WZ1_Dostepne, Me.DGV_Pozycje_WZ1_Ilosc, Me.DGV_Pozycje_WZ1_JM, Me.DGV_Pozycje_WZ1_CenaNetto, Me.DGV_Pozycje_WZ1_CenaBrutto, Me.DGV_Pozycje_WZ1_Rabat, Me.DGV_Pozycje_WZ1_CenaPoRabacie, Me.DGV_Pozycje_WZ1_Wartosc})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGV_Pozycje_WZ1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Pozycje_WZ1.Location = New System.Drawing.Point(9, 19)
        Me.DGV_Pozycje_WZ1.Margin = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.DGV_Pozycje_WZ1.MultiSelect = False
        Me.DGV_Pozycje_WZ1.Name = "DGV_Pozycje_WZ1"
        Me.DGV_Pozycje_WZ1.RowHeadersVisible = False
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Pozycje_WZ1.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.DGV_Pozycje_WZ1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Pozycje_WZ1.Size = New System.Drawing.Size(778, 401)
        Me.DGV_Pozycje_WZ1.TabIndex = 0
        '
        'DGV_Pozycje_WZ1_id
        '
        Me.DGV_Pozycje_WZ1_id.HeaderText = "id"
        Me.DGV_Pozycje_WZ1_id.Name = "DGV_Pozycje_WZ1_id"
        Me.DGV_Pozycje_WZ1_id.Visible = False
        '
        'DGV_Pozycje_WZ1_Kod
        '
        Me.DGV_Pozycje_WZ1_Kod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_Kod.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Pozycje_WZ1_Kod.HeaderText = "Kod EAN"
        Me.DGV_Pozycje_WZ1_Kod.Name = "DGV_Pozycje_WZ1_Kod"
        Me.DGV_Pozycje_WZ1_Kod.Width = 81
        '
        'DGV_Pozycje_WZ1_Nazwa
        '
        Me.DGV_Pozycje_WZ1_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Pozycje_WZ1_Nazwa.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Pozycje_WZ1_Nazwa.HeaderText = "Nazwa"
        Me.DGV_Pozycje_WZ1_Nazwa.Name = "DGV_Pozycje_WZ1_Nazwa"
        '
        'DGV_Pozycje_WZ1_Dostepne
        '
        Me.DGV_Pozycje_WZ1_Dostepne.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_Dostepne.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Pozycje_WZ1_Dostepne.HeaderText = "Ilość dostępna"
        Me.DGV_Pozycje_WZ1_Dostepne.Name = "DGV_Pozycje_WZ1_Dostepne"
        Me.DGV_Pozycje_WZ1_Dostepne.Width = 111
        '
        'DGV_Pozycje_WZ1_Ilosc
        '
        Me.DGV_Pozycje_WZ1_Ilosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = "0"
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_Ilosc.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Pozycje_WZ1_Ilosc.HeaderText = "Ilość"
        Me.DGV_Pozycje_WZ1_Ilosc.Name = "DGV_Pozycje_WZ1_Ilosc"
        Me.DGV_Pozycje_WZ1_Ilosc.Width = 61
        '
        'DGV_Pozycje_WZ1_JM
        '
        Me.DGV_Pozycje_WZ1_JM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_JM.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Pozycje_WZ1_JM.HeaderText = "J.M."
        Me.DGV_Pozycje_WZ1_JM.Name = "DGV_Pozycje_WZ1_JM"
        Me.DGV_Pozycje_WZ1_JM.Width = 57
        '
        'DGV_Pozycje_WZ1_CenaNetto
        '
        Me.DGV_Pozycje_WZ1_CenaNetto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_CenaNetto.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_Pozycje_WZ1_CenaNetto.HeaderText = "Cena netto"
        Me.DGV_Pozycje_WZ1_CenaNetto.Name = "DGV_Pozycje_WZ1_CenaNetto"
        Me.DGV_Pozycje_WZ1_CenaNetto.Width = 89
        '
        'DGV_Pozycje_WZ1_CenaBrutto
        '
        Me.DGV_Pozycje_WZ1_CenaBrutto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_CenaBrutto.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_Pozycje_WZ1_CenaBrutto.HeaderText = "Cena brutto"
        Me.DGV_Pozycje_WZ1_CenaBrutto.Name = "DGV_Pozycje_WZ1_CenaBrutto"
        Me.DGV_Pozycje_WZ1_CenaBrutto.Width = 93
        '
        'DGV_Pozycje_WZ1_Rabat
        '
        Me.DGV_Pozycje_WZ1_Rabat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0,00"
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_Rabat.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_Pozycje_WZ1_Rabat.HeaderText = "Rabat %"
        Me.DGV_Pozycje_WZ1_Rabat.Name = "DGV_Pozycje_WZ1_Rabat"
        Me.DGV_Pozycje_WZ1_Rabat.Width = 78
        '
        'DGV_Pozycje_WZ1_CenaPoRabacie
        '
        Me.DGV_Pozycje_WZ1_CenaPoRabacie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_CenaPoRabacie.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_Pozycje_WZ1_CenaPoRabacie.HeaderText = "Cena brutto po rabacie"
        Me.DGV_Pozycje_WZ1_CenaPoRabacie.Name = "DGV_Pozycje_WZ1_CenaPoRabacie"
        Me.DGV_Pozycje_WZ1_CenaPoRabacie.Width = 96
        '
        'DGV_Pozycje_WZ1_Wartosc
        '
        Me.DGV_Pozycje_WZ1_Wartosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0,00"
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ1_Wartosc.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGV_Pozycje_WZ1_Wartosc.HeaderText = "Wartość brutto"
        Me.DGV_Pozycje_WZ1_Wartosc.Name = "DGV_Pozycje_WZ1_Wartosc"
        Me.DGV_Pozycje_WZ1_Wartosc.Width = 109
        '
        'TableLayoutPanel_Przyciski_Glowne
        '
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnCount = 8
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.31689!))
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.52676!))
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.52676!))
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.52676!))
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.52676!))
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.52676!))
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.52676!))
        Me.TableLayoutPanel_Przyciski_Glowne.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.52255!))
        Me.TableLayoutPanel_Przyciski_Glowne.Controls.Add(Me.Button_Zmien_WZ, 7, 0)
        Me.TableLayoutPanel_Przyciski_Glowne.Controls.Add(Me.Button_Cena_WZ, 3, 0)
        Me.TableLayoutPanel_Przyciski_Glowne.Controls.Add(Me.Button_Ilosc_WZ, 2, 0)
        Me.TableLayoutPanel_Przyciski_Glowne.Controls.Add(Me.Button_Rabat_WZ, 4, 0)
        Me.TableLayoutPanel_Przyciski_Glowne.Controls.Add(Me.TextBox_Szukaj, 0, 0)
        Me.TableLayoutPanel_Przyciski_Glowne.Controls.Add(Me.Button_przenies_do_WZ, 6, 0)
        Me.TableLayoutPanel_Przyciski_Glowne.Controls.Add(Me.Button_Usun_WZ, 5, 0)
        Me.TableLayoutPanel_Przyciski_Glowne.Controls.Add(Me.Button_Dodaj_na_WZ, 1, 0)
        Me.TableLayoutPanel_Przyciski_Glowne.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel_Przyciski_Glowne.Location = New System.Drawing.Point(0, 429)
        Me.TableLayoutPanel_Przyciski_Glowne.Name = "TableLayoutPanel_Przyciski_Glowne"
        Me.TableLayoutPanel_Przyciski_Glowne.RowCount = 1
        Me.TableLayoutPanel_Przyciski_Glowne.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Przyciski_Glowne.Size = New System.Drawing.Size(796, 44)
        Me.TableLayoutPanel_Przyciski_Glowne.TabIndex = 8
        '
        'Button_Zmien_WZ
        '
        Me.Button_Zmien_WZ.BackgroundImage = CType(resources.GetObject("Button_Zmien_WZ.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zmien_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zmien_WZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Zmien_WZ.FlatAppearance.BorderSize = 0
        Me.Button_Zmien_WZ.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zmien_WZ.Image = Global.JK_OPT_Detal.My.Resources.Resources._1597
        Me.Button_Zmien_WZ.Location = New System.Drawing.Point(710, 3)
        Me.Button_Zmien_WZ.Name = "Button_Zmien_WZ"
        Me.Button_Zmien_WZ.Size = New System.Drawing.Size(83, 38)
        Me.Button_Zmien_WZ.TabIndex = 24
        Me.Button_Zmien_WZ.Text = "F10 przełącz WZ"
        Me.Button_Zmien_WZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Zmien_WZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Zmien_WZ, "Przenieś na WZ 2 (plac)")
        Me.Button_Zmien_WZ.UseVisualStyleBackColor = True
        '
        'Button_Cena_WZ
        '
        Me.Button_Cena_WZ.BackgroundImage = CType(resources.GetObject("Button_Cena_WZ.BackgroundImage"), System.Drawing.Image)
        Me.Button_Cena_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Cena_WZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Cena_WZ.Enabled = False
        Me.Button_Cena_WZ.FlatAppearance.BorderSize = 0
        Me.Button_Cena_WZ.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Cena_WZ.Image = Global.JK_OPT_Detal.My.Resources.Resources.CENNIK
        Me.Button_Cena_WZ.Location = New System.Drawing.Point(378, 3)
        Me.Button_Cena_WZ.Name = "Button_Cena_WZ"
        Me.Button_Cena_WZ.Size = New System.Drawing.Size(77, 38)
        Me.Button_Cena_WZ.TabIndex = 20
        Me.Button_Cena_WZ.Text = "F7 cena"
        Me.Button_Cena_WZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Cena_WZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Cena_WZ, "Zmień cenę - F7")
        Me.Button_Cena_WZ.UseVisualStyleBackColor = True
        '
        'Button_Ilosc_WZ
        '
        Me.Button_Ilosc_WZ.BackgroundImage = CType(resources.GetObject("Button_Ilosc_WZ.BackgroundImage"), System.Drawing.Image)
        Me.Button_Ilosc_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Ilosc_WZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Ilosc_WZ.Enabled = False
        Me.Button_Ilosc_WZ.FlatAppearance.BorderSize = 0
        Me.Button_Ilosc_WZ.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Ilosc_WZ.Image = CType(resources.GetObject("Button_Ilosc_WZ.Image"), System.Drawing.Image)
        Me.Button_Ilosc_WZ.Location = New System.Drawing.Point(295, 3)
        Me.Button_Ilosc_WZ.Name = "Button_Ilosc_WZ"
        Me.Button_Ilosc_WZ.Size = New System.Drawing.Size(77, 38)
        Me.Button_Ilosc_WZ.TabIndex = 19
        Me.Button_Ilosc_WZ.Text = "F6 ilość"
        Me.Button_Ilosc_WZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Ilosc_WZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Ilosc_WZ, "Zmień ilość - F6")
        Me.Button_Ilosc_WZ.UseVisualStyleBackColor = True
        '
        'Button_Rabat_WZ
        '
        Me.Button_Rabat_WZ.BackgroundImage = CType(resources.GetObject("Button_Rabat_WZ.BackgroundImage"), System.Drawing.Image)
        Me.Button_Rabat_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Rabat_WZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Rabat_WZ.Enabled = False
        Me.Button_Rabat_WZ.FlatAppearance.BorderSize = 0
        Me.Button_Rabat_WZ.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Rabat_WZ.Image = Global.JK_OPT_Detal.My.Resources.Resources.RABATY
        Me.Button_Rabat_WZ.Location = New System.Drawing.Point(461, 3)
        Me.Button_Rabat_WZ.Name = "Button_Rabat_WZ"
        Me.Button_Rabat_WZ.Size = New System.Drawing.Size(77, 38)
        Me.Button_Rabat_WZ.TabIndex = 18
        Me.Button_Rabat_WZ.Text = "F3 rabat"
        Me.Button_Rabat_WZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Rabat_WZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Rabat_WZ, "Zmień rabat - F3")
        Me.Button_Rabat_WZ.UseVisualStyleBackColor = True
        '
        'TextBox_Szukaj
        '
        Me.TextBox_Szukaj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_Szukaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Szukaj.Location = New System.Drawing.Point(3, 3)
        Me.TextBox_Szukaj.Name = "TextBox_Szukaj"
        Me.TextBox_Szukaj.Size = New System.Drawing.Size(203, 38)
        Me.TextBox_Szukaj.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.TextBox_Szukaj, "Szukaj")
        '
        'Button_przenies_do_WZ
        '
        Me.Button_przenies_do_WZ.BackgroundImage = CType(resources.GetObject("Button_przenies_do_WZ.BackgroundImage"), System.Drawing.Image)
        Me.Button_przenies_do_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_przenies_do_WZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_przenies_do_WZ.Enabled = False
        Me.Button_przenies_do_WZ.FlatAppearance.BorderSize = 0
        Me.Button_przenies_do_WZ.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_przenies_do_WZ.Image = Global.JK_OPT_Detal.My.Resources.Resources.STRZALKA_W_DOL
        Me.Button_przenies_do_WZ.Location = New System.Drawing.Point(627, 3)
        Me.Button_przenies_do_WZ.Name = "Button_przenies_do_WZ"
        Me.Button_przenies_do_WZ.Size = New System.Drawing.Size(77, 38)
        Me.Button_przenies_do_WZ.TabIndex = 17
        Me.Button_przenies_do_WZ.Text = "do WZ 2"
        Me.Button_przenies_do_WZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_przenies_do_WZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_przenies_do_WZ, "Przenieś na WZ 2 (plac)")
        Me.Button_przenies_do_WZ.UseVisualStyleBackColor = True
        '
        'Button_Usun_WZ
        '
        Me.Button_Usun_WZ.BackgroundImage = CType(resources.GetObject("Button_Usun_WZ.BackgroundImage"), System.Drawing.Image)
        Me.Button_Usun_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Usun_WZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Usun_WZ.Enabled = False
        Me.Button_Usun_WZ.FlatAppearance.BorderSize = 0
        Me.Button_Usun_WZ.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Usun_WZ.Image = CType(resources.GetObject("Button_Usun_WZ.Image"), System.Drawing.Image)
        Me.Button_Usun_WZ.Location = New System.Drawing.Point(544, 3)
        Me.Button_Usun_WZ.Name = "Button_Usun_WZ"
        Me.Button_Usun_WZ.Size = New System.Drawing.Size(77, 38)
        Me.Button_Usun_WZ.TabIndex = 16
        Me.Button_Usun_WZ.Text = "SHIFT+DEL skasuj"
        Me.Button_Usun_WZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Usun_WZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Usun_WZ, "Usuń pozycję - DEL")
        Me.Button_Usun_WZ.UseVisualStyleBackColor = True
        '
        'Button_Dodaj_na_WZ
        '
        Me.Button_Dodaj_na_WZ.AccessibleDescription = "#G_0"
        Me.Button_Dodaj_na_WZ.BackgroundImage = CType(resources.GetObject("Button_Dodaj_na_WZ.BackgroundImage"), System.Drawing.Image)
        Me.Button_Dodaj_na_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Dodaj_na_WZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Dodaj_na_WZ.FlatAppearance.BorderSize = 0
        Me.Button_Dodaj_na_WZ.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Dodaj_na_WZ.Image = CType(resources.GetObject("Button_Dodaj_na_WZ.Image"), System.Drawing.Image)
        Me.Button_Dodaj_na_WZ.Location = New System.Drawing.Point(212, 3)
        Me.Button_Dodaj_na_WZ.Name = "Button_Dodaj_na_WZ"
        Me.Button_Dodaj_na_WZ.Size = New System.Drawing.Size(77, 38)
        Me.Button_Dodaj_na_WZ.TabIndex = 15
        Me.Button_Dodaj_na_WZ.Text = "INS dodaj"
        Me.Button_Dodaj_na_WZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Dodaj_na_WZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Dodaj_na_WZ, "Dodaj towar - INS")
        Me.Button_Dodaj_na_WZ.UseVisualStyleBackColor = True
        '
        'GroupBox_WZ2
        '
        Me.GroupBox_WZ2.BackgroundImage = CType(resources.GetObject("GroupBox_WZ2.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox_WZ2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox_WZ2.Controls.Add(Me.DGV_Pozycje_WZ2)
        Me.GroupBox_WZ2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_WZ2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_WZ2.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox_WZ2.Name = "GroupBox_WZ2"
        Me.GroupBox_WZ2.Size = New System.Drawing.Size(796, 217)
        Me.GroupBox_WZ2.TabIndex = 11
        Me.GroupBox_WZ2.TabStop = False
        Me.GroupBox_WZ2.Text = "Pozycje paragonu (WZ 2 - Plac) "
        '
        'DGV_Pozycje_WZ2
        '
        Me.DGV_Pozycje_WZ2.AllowUserToAddRows = False
        Me.DGV_Pozycje_WZ2.AllowUserToDeleteRows = False
        Me.DGV_Pozycje_WZ2.AllowUserToResizeColumns = False
        Me.DGV_Pozycje_WZ2.AllowUserToResizeRows = False
        Me.DGV_Pozycje_WZ2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Pozycje_WZ2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DGV_Pozycje_WZ2.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Pozycje_WZ2.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Pozycje_WZ2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DGV_Pozycje_WZ2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Pozycje_WZ2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Pozycje_WZ2_id, Me.DGV_Pozycje_WZ2_Kod, Me.DGV_Pozycje_WZ2_Nazwa, Me.DGV_Pozycje_WZ2_Dostepne, Me.DGV_Pozycje_WZ2_Ilosc, Me.DGV_Pozycje_WZ2_JM, Me.DGV_Pozycje_WZ2_CenaNetto, Me.DGV_Pozycje_WZ2_CenaBrutto, Me.DGV_Pozycje_WZ2_Rabat, Me.DGV_Pozycje_WZ2_CenaPoRabacie, Me.DGV_Pozycje_WZ2_Wartosc})
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2.DefaultCellStyle = DataGridViewCellStyle25
        Me.DGV_Pozycje_WZ2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Pozycje_WZ2.Enabled = False
        Me.DGV_Pozycje_WZ2.Location = New System.Drawing.Point(9, 19)
        Me.DGV_Pozycje_WZ2.Margin = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.DGV_Pozycje_WZ2.MultiSelect = False
        Me.DGV_Pozycje_WZ2.Name = "DGV_Pozycje_WZ2"
        Me.DGV_Pozycje_WZ2.RowHeadersVisible = False
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Pozycje_WZ2.RowsDefaultCellStyle = DataGridViewCellStyle26
        Me.DGV_Pozycje_WZ2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Pozycje_WZ2.Size = New System.Drawing.Size(778, 188)
        Me.DGV_Pozycje_WZ2.TabIndex = 0
        '
        'DGV_Pozycje_WZ2_id
        '
        Me.DGV_Pozycje_WZ2_id.HeaderText = "id"
        Me.DGV_Pozycje_WZ2_id.Name = "DGV_Pozycje_WZ2_id"
        Me.DGV_Pozycje_WZ2_id.Visible = False
        '
        'DGV_Pozycje_WZ2_Kod
        '
        Me.DGV_Pozycje_WZ2_Kod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_Kod.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGV_Pozycje_WZ2_Kod.HeaderText = "Kod EAN"
        Me.DGV_Pozycje_WZ2_Kod.Name = "DGV_Pozycje_WZ2_Kod"
        Me.DGV_Pozycje_WZ2_Kod.Width = 81
        '
        'DGV_Pozycje_WZ2_Nazwa
        '
        Me.DGV_Pozycje_WZ2_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Pozycje_WZ2_Nazwa.DefaultCellStyle = DataGridViewCellStyle16
        Me.DGV_Pozycje_WZ2_Nazwa.HeaderText = "Nazwa"
        Me.DGV_Pozycje_WZ2_Nazwa.Name = "DGV_Pozycje_WZ2_Nazwa"
        '
        'DGV_Pozycje_WZ2_Dostepne
        '
        Me.DGV_Pozycje_WZ2_Dostepne.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = Nothing
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_Dostepne.DefaultCellStyle = DataGridViewCellStyle17
        Me.DGV_Pozycje_WZ2_Dostepne.HeaderText = "Ilość dostępna"
        Me.DGV_Pozycje_WZ2_Dostepne.Name = "DGV_Pozycje_WZ2_Dostepne"
        Me.DGV_Pozycje_WZ2_Dostepne.Width = 111
        '
        'DGV_Pozycje_WZ2_Ilosc
        '
        Me.DGV_Pozycje_WZ2_Ilosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N0"
        DataGridViewCellStyle18.NullValue = "0"
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_Ilosc.DefaultCellStyle = DataGridViewCellStyle18
        Me.DGV_Pozycje_WZ2_Ilosc.HeaderText = "Ilość"
        Me.DGV_Pozycje_WZ2_Ilosc.Name = "DGV_Pozycje_WZ2_Ilosc"
        Me.DGV_Pozycje_WZ2_Ilosc.Width = 61
        '
        'DGV_Pozycje_WZ2_JM
        '
        Me.DGV_Pozycje_WZ2_JM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_JM.DefaultCellStyle = DataGridViewCellStyle19
        Me.DGV_Pozycje_WZ2_JM.HeaderText = "J.M."
        Me.DGV_Pozycje_WZ2_JM.Name = "DGV_Pozycje_WZ2_JM"
        Me.DGV_Pozycje_WZ2_JM.Width = 57
        '
        'DGV_Pozycje_WZ2_CenaNetto
        '
        Me.DGV_Pozycje_WZ2_CenaNetto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_CenaNetto.DefaultCellStyle = DataGridViewCellStyle20
        Me.DGV_Pozycje_WZ2_CenaNetto.HeaderText = "Cena netto"
        Me.DGV_Pozycje_WZ2_CenaNetto.Name = "DGV_Pozycje_WZ2_CenaNetto"
        Me.DGV_Pozycje_WZ2_CenaNetto.Width = 89
        '
        'DGV_Pozycje_WZ2_CenaBrutto
        '
        Me.DGV_Pozycje_WZ2_CenaBrutto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_CenaBrutto.DefaultCellStyle = DataGridViewCellStyle21
        Me.DGV_Pozycje_WZ2_CenaBrutto.HeaderText = "Cena brutto"
        Me.DGV_Pozycje_WZ2_CenaBrutto.Name = "DGV_Pozycje_WZ2_CenaBrutto"
        Me.DGV_Pozycje_WZ2_CenaBrutto.Width = 93
        '
        'DGV_Pozycje_WZ2_Rabat
        '
        Me.DGV_Pozycje_WZ2_Rabat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = "0,00"
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_Rabat.DefaultCellStyle = DataGridViewCellStyle22
        Me.DGV_Pozycje_WZ2_Rabat.HeaderText = "Rabat %"
        Me.DGV_Pozycje_WZ2_Rabat.Name = "DGV_Pozycje_WZ2_Rabat"
        Me.DGV_Pozycje_WZ2_Rabat.Width = 78
        '
        'DGV_Pozycje_WZ2_CenaPoRabacie
        '
        Me.DGV_Pozycje_WZ2_CenaPoRabacie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_CenaPoRabacie.DefaultCellStyle = DataGridViewCellStyle23
        Me.DGV_Pozycje_WZ2_CenaPoRabacie.HeaderText = "Cena brutto po rabacie"
        Me.DGV_Pozycje_WZ2_CenaPoRabacie.Name = "DGV_Pozycje_WZ2_CenaPoRabacie"
        Me.DGV_Pozycje_WZ2_CenaPoRabacie.Width = 96
        '
        'DGV_Pozycje_WZ2_Wartosc
        '
        Me.DGV_Pozycje_WZ2_Wartosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = "0,00"
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Pozycje_WZ2_Wartosc.DefaultCellStyle = DataGridViewCellStyle24
        Me.DGV_Pozycje_WZ2_Wartosc.HeaderText = "Wartość brutto"
        Me.DGV_Pozycje_WZ2_Wartosc.Name = "DGV_Pozycje_WZ2_Wartosc"
        Me.DGV_Pozycje_WZ2_Wartosc.Width = 109
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zamknij.BackgroundImage = CType(resources.GetObject("Button_Zamknij.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.FlatAppearance.BorderSize = 0
        Me.Button_Zamknij.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zamknij.Image = CType(resources.GetObject("Button_Zamknij.Image"), System.Drawing.Image)
        Me.Button_Zamknij.Location = New System.Drawing.Point(968, 728)
        Me.Button_Zamknij.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(47, 47)
        Me.Button_Zamknij.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Button_Zamknij, "Zamknij program")
        Me.Button_Zamknij.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(814, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(198, 40)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "DETAL dla Optimy"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Operator
        '
        Me.Button_Operator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Operator.BackColor = System.Drawing.Color.Transparent
        Me.Button_Operator.BackgroundImage = CType(resources.GetObject("Button_Operator.BackgroundImage"), System.Drawing.Image)
        Me.Button_Operator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Operator.FlatAppearance.BorderSize = 0
        Me.Button_Operator.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Operator.Image = Global.JK_OPT_Detal.My.Resources.Resources.LOGOWANIE
        Me.Button_Operator.Location = New System.Drawing.Point(918, 728)
        Me.Button_Operator.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Operator.Name = "Button_Operator"
        Me.Button_Operator.Size = New System.Drawing.Size(47, 47)
        Me.Button_Operator.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.Button_Operator, "Logowanie  / zmiana operatora")
        Me.Button_Operator.UseVisualStyleBackColor = False
        '
        'GroupBox_KNT
        '
        Me.GroupBox_KNT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_KNT.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox_KNT.Controls.Add(Me.Label_KNT_Adres)
        Me.GroupBox_KNT.Controls.Add(Me.Label_KNT_NIP)
        Me.GroupBox_KNT.Controls.Add(Me.Label_KNT_Nazwa)
        Me.GroupBox_KNT.Controls.Add(Me.Button_KNT_Szczegoly)
        Me.GroupBox_KNT.Controls.Add(Me.Button_KNT)
        Me.GroupBox_KNT.Location = New System.Drawing.Point(814, 509)
        Me.GroupBox_KNT.Name = "GroupBox_KNT"
        Me.GroupBox_KNT.Size = New System.Drawing.Size(201, 110)
        Me.GroupBox_KNT.TabIndex = 19
        Me.GroupBox_KNT.TabStop = False
        Me.GroupBox_KNT.Text = "Kontrahent"
        '
        'Label_KNT_Adres
        '
        Me.Label_KNT_Adres.Location = New System.Drawing.Point(6, 72)
        Me.Label_KNT_Adres.Name = "Label_KNT_Adres"
        Me.Label_KNT_Adres.Size = New System.Drawing.Size(139, 31)
        Me.Label_KNT_Adres.TabIndex = 21
        Me.Label_KNT_Adres.Text = "00-001 Miasto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Przykładowa 1 / 1"
        '
        'Label_KNT_NIP
        '
        Me.Label_KNT_NIP.Location = New System.Drawing.Point(6, 51)
        Me.Label_KNT_NIP.Name = "Label_KNT_NIP"
        Me.Label_KNT_NIP.Size = New System.Drawing.Size(139, 13)
        Me.Label_KNT_NIP.TabIndex = 20
        Me.Label_KNT_NIP.Text = "000-000-00-00"
        '
        'Label_KNT_Nazwa
        '
        Me.Label_KNT_Nazwa.Location = New System.Drawing.Point(6, 16)
        Me.Label_KNT_Nazwa.Name = "Label_KNT_Nazwa"
        Me.Label_KNT_Nazwa.Size = New System.Drawing.Size(139, 31)
        Me.Label_KNT_Nazwa.TabIndex = 19
        Me.Label_KNT_Nazwa.Text = "Firma Przykładowa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://www.firma.example"
        '
        'Button_KNT_Szczegoly
        '
        Me.Button_KNT_Szczegoly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_Szczegoly.BackgroundImage = CType(resources.GetObject("Button_KNT_Szczegoly.BackgroundImage"), System.Drawing.Image)
        Me.Button_KNT_Szczegoly.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_Szczegoly.Enabled = False
        Me.Button_KNT_Szczegoly.FlatAppearance.BorderSize = 0
        Me.Button_KNT_Szczegoly.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT_Szczegoly.Image = CType(resources.GetObject("Button_KNT_Szczegoly.Image"), System.Drawing.Image)
        Me.Button_KNT_Szczegoly.Location = New System.Drawing.Point(151, 61)
        Me.Button_KNT_Szczegoly.Name = "Button_KNT_Szczegoly"
        Me.Button_KNT_Szczegoly.Size = New System.Drawing.Size(42, 42)
        Me.Button_KNT_Szczegoly.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Button_KNT_Szczegoly, "Szczegóły kontrahenta")
        Me.Button_KNT_Szczegoly.UseVisualStyleBackColor = True
        '
        'Button_KNT
        '
        Me.Button_KNT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT.BackgroundImage = CType(resources.GetObject("Button_KNT.BackgroundImage"), System.Drawing.Image)
        Me.Button_KNT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT.FlatAppearance.BorderSize = 0
        Me.Button_KNT.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT.Image = Global.JK_OPT_Detal.My.Resources.Resources.KONTRAHENCI
        Me.Button_KNT.Location = New System.Drawing.Point(151, 13)
        Me.Button_KNT.Name = "Button_KNT"
        Me.Button_KNT.Size = New System.Drawing.Size(42, 42)
        Me.Button_KNT.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.Button_KNT, "Wybór kontrahenta - F5")
        Me.Button_KNT.UseVisualStyleBackColor = True
        '
        'Button_Drukuj_WZ1
        '
        Me.Button_Drukuj_WZ1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj_WZ1.BackColor = System.Drawing.Color.Transparent
        Me.Button_Drukuj_WZ1.BackgroundImage = CType(resources.GetObject("Button_Drukuj_WZ1.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj_WZ1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj_WZ1.Enabled = False
        Me.Button_Drukuj_WZ1.FlatAppearance.BorderSize = 0
        Me.Button_Drukuj_WZ1.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Drukuj_WZ1.Image = CType(resources.GetObject("Button_Drukuj_WZ1.Image"), System.Drawing.Image)
        Me.Button_Drukuj_WZ1.Location = New System.Drawing.Point(814, 675)
        Me.Button_Drukuj_WZ1.Name = "Button_Drukuj_WZ1"
        Me.Button_Drukuj_WZ1.Size = New System.Drawing.Size(97, 47)
        Me.Button_Drukuj_WZ1.TabIndex = 21
        Me.Button_Drukuj_WZ1.Text = "WZ1"
        Me.Button_Drukuj_WZ1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Drukuj_WZ1, "Stan kasy")
        Me.Button_Drukuj_WZ1.UseVisualStyleBackColor = False
        '
        'Button_Drukuj_WZ2
        '
        Me.Button_Drukuj_WZ2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj_WZ2.BackColor = System.Drawing.Color.Transparent
        Me.Button_Drukuj_WZ2.BackgroundImage = CType(resources.GetObject("Button_Drukuj_WZ2.BackgroundImage"), System.Drawing.Image)
        Me.Button_Drukuj_WZ2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj_WZ2.Enabled = False
        Me.Button_Drukuj_WZ2.FlatAppearance.BorderSize = 0
        Me.Button_Drukuj_WZ2.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Drukuj_WZ2.Image = CType(resources.GetObject("Button_Drukuj_WZ2.Image"), System.Drawing.Image)
        Me.Button_Drukuj_WZ2.Location = New System.Drawing.Point(918, 675)
        Me.Button_Drukuj_WZ2.Name = "Button_Drukuj_WZ2"
        Me.Button_Drukuj_WZ2.Size = New System.Drawing.Size(97, 47)
        Me.Button_Drukuj_WZ2.TabIndex = 22
        Me.Button_Drukuj_WZ2.Text = "WZ2"
        Me.Button_Drukuj_WZ2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Drukuj_WZ2, "Stan kasy")
        Me.Button_Drukuj_WZ2.UseVisualStyleBackColor = False
        '
        'Button_StanKasy
        '
        Me.Button_StanKasy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_StanKasy.BackColor = System.Drawing.Color.Transparent
        Me.Button_StanKasy.BackgroundImage = CType(resources.GetObject("Button_StanKasy.BackgroundImage"), System.Drawing.Image)
        Me.Button_StanKasy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_StanKasy.FlatAppearance.BorderSize = 0
        Me.Button_StanKasy.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_StanKasy.Image = Global.JK_OPT_Detal.My.Resources.Resources.KASA
        Me.Button_StanKasy.Location = New System.Drawing.Point(864, 728)
        Me.Button_StanKasy.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_StanKasy.Name = "Button_StanKasy"
        Me.Button_StanKasy.Size = New System.Drawing.Size(47, 47)
        Me.Button_StanKasy.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.Button_StanKasy, "Stan kasy")
        Me.Button_StanKasy.UseVisualStyleBackColor = False
        '
        'Button_Zasoby
        '
        Me.Button_Zasoby.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zasoby.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zasoby.BackgroundImage = CType(resources.GetObject("Button_Zasoby.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zasoby.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zasoby.Enabled = False
        Me.Button_Zasoby.FlatAppearance.BorderSize = 0
        Me.Button_Zasoby.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zasoby.Image = Global.JK_OPT_Detal.My.Resources.Resources.ZASOBY
        Me.Button_Zasoby.Location = New System.Drawing.Point(814, 728)
        Me.Button_Zasoby.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zasoby.Name = "Button_Zasoby"
        Me.Button_Zasoby.Size = New System.Drawing.Size(47, 47)
        Me.Button_Zasoby.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.Button_Zasoby, "Stan kasy")
        Me.Button_Zasoby.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 813)
        Me.Controls.Add(Me.Button_Zasoby)
        Me.Controls.Add(Me.Button_Drukuj_WZ2)
        Me.Controls.Add(Me.Button_Drukuj_WZ1)
        Me.Controls.Add(Me.Button_StanKasy)
        Me.Controls.Add(Me.GroupBox_KNT)
        Me.Controls.Add(Me.Button_Operator)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "JK_OPT_Detal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.FlowLayoutPanel1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.Button_Zamknij, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        Me.Controls.SetChildIndex(Me.Button_Operator, 0)
        Me.Controls.SetChildIndex(Me.GroupBox_KNT, 0)
        Me.Controls.SetChildIndex(Me.Button_StanKasy, 0)
        Me.Controls.SetChildIndex(Me.Button_Drukuj_WZ1, 0)
        Me.Controls.SetChildIndex(Me.Button_Drukuj_WZ2, 0)
        Me.Controls.SetChildIndex(Me.Button_Zasoby, 0)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox_WZ1.ResumeLayout(False)
        CType(Me.DGV_Pozycje_WZ1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Przyciski_Glowne.ResumeLayout(False)
        Me.TableLayoutPanel_Przyciski_Glowne.PerformLayout()
        Me.GroupBox_WZ2.ResumeLayout(False)
        CType(Me.DGV_Pozycje_WZ2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_KNT.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
