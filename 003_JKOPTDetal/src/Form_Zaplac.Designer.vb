<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Zaplac
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy go modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Zaplac))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Faktura = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Paragon = New System.Windows.Forms.RadioButton()
        Me.Label_Reszta = New System.Windows.Forms.Label()
        Me.Label_DoZaplaty = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button_KNT = New System.Windows.Forms.Button()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Gotowka = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_FPL2 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Fpl2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_KNT = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_FPL1 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Fpl1 = New System.Windows.Forms.NumericUpDown()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.Button_KNT_ODB = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_KNT_ODB = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown_Gotowka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Fpl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Fpl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.ClientSize = New System.Drawing.Size(0, 0)
        Me._Form_Opcje.Location = New System.Drawing.Point(-32000, -32000)
        Me._Form_Opcje.WindowState = System.Windows.Forms.FormWindowState.Minimized
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(530, 509)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_KNT_ODB)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBox_KNT_ODB)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Faktura)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Paragon)
        Me.GroupBox2.Controls.Add(Me.Label_Reszta)
        Me.GroupBox2.Controls.Add(Me.Label_DoZaplaty)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Button_KNT)
        Me.GroupBox2.Controls.Add(Me.Button_Zapisz)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_Gotowka)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ComboBox_FPL2)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_Fpl2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TextBox_KNT)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.ComboBox_FPL1)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_Fpl1)
        Me.GroupBox2.Controls.Add(Me.Button_Zamknij)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(530, 509)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Forma płatności i kontrahent"
        '
        'RadioButton_Faktura
        '
        Me.RadioButton_Faktura.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_Faktura.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton_Faktura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_Faktura.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold)
        Me.RadioButton_Faktura.Location = New System.Drawing.Point(275, 147)
        Me.RadioButton_Faktura.Name = "RadioButton_Faktura"
        Me.RadioButton_Faktura.Size = New System.Drawing.Size(237, 38)
        Me.RadioButton_Faktura.TabIndex = 22
        Me.RadioButton_Faktura.Text = "Faktura"
        Me.RadioButton_Faktura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_Faktura.UseVisualStyleBackColor = True
        '
        'RadioButton_Paragon
        '
        Me.RadioButton_Paragon.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_Paragon.Checked = True
        Me.RadioButton_Paragon.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton_Paragon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_Paragon.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold)
        Me.RadioButton_Paragon.Location = New System.Drawing.Point(22, 147)
        Me.RadioButton_Paragon.Name = "RadioButton_Paragon"
        Me.RadioButton_Paragon.Size = New System.Drawing.Size(237, 38)
        Me.RadioButton_Paragon.TabIndex = 21
        Me.RadioButton_Paragon.TabStop = True
        Me.RadioButton_Paragon.Text = "Paragon"
        Me.RadioButton_Paragon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_Paragon.UseVisualStyleBackColor = True
        '
        'Label_Reszta
        '
        Me.Label_Reszta.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Reszta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Reszta.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me.Label_Reszta.Location = New System.Drawing.Point(344, 398)
        Me.Label_Reszta.Name = "Label_Reszta"
        Me.Label_Reszta.Size = New System.Drawing.Size(168, 31)
        Me.Label_Reszta.TabIndex = 31
        Me.Label_Reszta.Text = "0,00"
        Me.Label_Reszta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_DoZaplaty
        '
        Me.Label_DoZaplaty.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_DoZaplaty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_DoZaplaty.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me.Label_DoZaplaty.Location = New System.Drawing.Point(22, 234)
        Me.Label_DoZaplaty.Name = "Label_DoZaplaty"
        Me.Label_DoZaplaty.Size = New System.Drawing.Size(168, 31)
        Me.Label_DoZaplaty.TabIndex = 30
        Me.Label_DoZaplaty.Text = "0,00"
        Me.Label_DoZaplaty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(175, 405)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 20)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Reszta do wydania:"
        '
        'Button_KNT
        '
        Me.Button_KNT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT.BackgroundImage = CType(resources.GetObject("Button_KNT.BackgroundImage"), System.Drawing.Image)
        Me.Button_KNT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT.FlatAppearance.BorderSize = 0
        Me.Button_KNT.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT.Image = Global.JK_OPT_Detal.My.Resources.Resources.KONTRAHENCI
        Me.Button_KNT.Location = New System.Drawing.Point(459, 19)
        Me.Button_KNT.Name = "Button_KNT"
        Me.Button_KNT.Size = New System.Drawing.Size(53, 53)
        Me.Button_KNT.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.Button_KNT, "Wybór kontrahenta - F5")
        Me.Button_KNT.UseVisualStyleBackColor = True
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackgroundImage = CType(resources.GetObject("Button_Zapisz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.FlatAppearance.BorderSize = 0
        Me.Button_Zapisz.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zapisz.Image = CType(resources.GetObject("Button_Zapisz.Image"), System.Drawing.Image)
        Me.Button_Zapisz.Location = New System.Drawing.Point(344, 450)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(168, 53)
        Me.Button_Zapisz.TabIndex = 26
        Me.Button_Zapisz.Text = "F12 Zatwierdź"
        Me.Button_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(340, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 20)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Wpłata gotówki:"
        '
        'NumericUpDown_Gotowka
        '
        Me.NumericUpDown_Gotowka.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Gotowka.DecimalPlaces = 2
        Me.NumericUpDown_Gotowka.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Gotowka.Location = New System.Drawing.Point(344, 234)
        Me.NumericUpDown_Gotowka.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.NumericUpDown_Gotowka.Name = "NumericUpDown_Gotowka"
        Me.NumericUpDown_Gotowka.Size = New System.Drawing.Size(168, 31)
        Me.NumericUpDown_Gotowka.TabIndex = 1
        Me.NumericUpDown_Gotowka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(340, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 20)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Zapłata:"
        '
        'ComboBox_FPL2
        '
        Me.ComboBox_FPL2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_FPL2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_FPL2.Enabled = False
        Me.ComboBox_FPL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ComboBox_FPL2.FormattingEnabled = True
        Me.ComboBox_FPL2.Items.AddRange(New Object() {"", "Przelew", "Karta"})
        Me.ComboBox_FPL2.Location = New System.Drawing.Point(22, 348)
        Me.ComboBox_FPL2.Name = "ComboBox_FPL2"
        Me.ComboBox_FPL2.Size = New System.Drawing.Size(300, 33)
        Me.ComboBox_FPL2.TabIndex = 4
        '
        'NumericUpDown_Fpl2
        '
        Me.NumericUpDown_Fpl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Fpl2.DecimalPlaces = 2
        Me.NumericUpDown_Fpl2.Enabled = False
        Me.NumericUpDown_Fpl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Fpl2.Location = New System.Drawing.Point(344, 349)
        Me.NumericUpDown_Fpl2.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.NumericUpDown_Fpl2.Name = "NumericUpDown_Fpl2"
        Me.NumericUpDown_Fpl2.Size = New System.Drawing.Size(168, 31)
        Me.NumericUpDown_Fpl2.TabIndex = 5
        Me.NumericUpDown_Fpl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 211)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Do zapłaty:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 20)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Kontrahent:"
        '
        'TextBox_KNT
        '
        Me.TextBox_KNT.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT.Enabled = False
        Me.TextBox_KNT.Location = New System.Drawing.Point(116, 19)
        Me.TextBox_KNT.Multiline = True
        Me.TextBox_KNT.Name = "TextBox_KNT"
        Me.TextBox_KNT.ReadOnly = True
        Me.TextBox_KNT.Size = New System.Drawing.Size(337, 53)
        Me.TextBox_KNT.TabIndex = 15
        Me.TextBox_KNT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 280)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Forma płatności:"
        '
        'ComboBox_FPL1
        '
        Me.ComboBox_FPL1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_FPL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_FPL1.Enabled = False
        Me.ComboBox_FPL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ComboBox_FPL1.FormattingEnabled = True
        Me.ComboBox_FPL1.Items.AddRange(New Object() {"", "Przelew", "Karta"})
        Me.ComboBox_FPL1.Location = New System.Drawing.Point(22, 303)
        Me.ComboBox_FPL1.Name = "ComboBox_FPL1"
        Me.ComboBox_FPL1.Size = New System.Drawing.Size(300, 33)
        Me.ComboBox_FPL1.TabIndex = 2
        '
        'NumericUpDown_Fpl1
        '
        Me.NumericUpDown_Fpl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Fpl1.DecimalPlaces = 2
        Me.NumericUpDown_Fpl1.Enabled = False
        Me.NumericUpDown_Fpl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Fpl1.Location = New System.Drawing.Point(344, 304)
        Me.NumericUpDown_Fpl1.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.NumericUpDown_Fpl1.Name = "NumericUpDown_Fpl1"
        Me.NumericUpDown_Fpl1.Size = New System.Drawing.Size(168, 31)
        Me.NumericUpDown_Fpl1.TabIndex = 3
        Me.NumericUpDown_Fpl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = CType(resources.GetObject("Button_Zamknij.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.FlatAppearance.BorderSize = 0
        Me.Button_Zamknij.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zamknij.Image = CType(resources.GetObject("Button_Zamknij.Image"), System.Drawing.Image)
        Me.Button_Zamknij.Location = New System.Drawing.Point(22, 450)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(142, 53)
        Me.Button_Zamknij.TabIndex = 5
        Me.Button_Zamknij.Text = "Zamknij"
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'Button_KNT_ODB
        '
        Me.Button_KNT_ODB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_ODB.BackgroundImage = CType(resources.GetObject("Button_KNT_ODB.BackgroundImage"), System.Drawing.Image)
        Me.Button_KNT_ODB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_ODB.FlatAppearance.BorderSize = 0
        Me.Button_KNT_ODB.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT_ODB.Image = Global.JK_OPT_Detal.My.Resources.Resources.KONTRAHENCI
        Me.Button_KNT_ODB.Location = New System.Drawing.Point(459, 78)
        Me.Button_KNT_ODB.Name = "Button_KNT_ODB"
        Me.Button_KNT_ODB.Size = New System.Drawing.Size(53, 53)
        Me.Button_KNT_ODB.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.Button_KNT_ODB, "Wybór odbiorcy - CTRL + F5")
        Me.Button_KNT_ODB.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 20)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Odbiorca:"
        '
        'TextBox_KNT_ODB
        '
        Me.TextBox_KNT_ODB.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_ODB.Enabled = False
        Me.TextBox_KNT_ODB.Location = New System.Drawing.Point(116, 78)
        Me.TextBox_KNT_ODB.Multiline = True
        Me.TextBox_KNT_ODB.Name = "TextBox_KNT_ODB"
        Me.TextBox_KNT_ODB.ReadOnly = True
        Me.TextBox_KNT_ODB.Size = New System.Drawing.Size(337, 53)
        Me.TextBox_KNT_ODB.TabIndex = 34
        Me.TextBox_KNT_ODB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form_Zaplac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 533)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form_Zaplac"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "JK_OPT_Detal"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown_Gotowka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Fpl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Fpl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_FPL1 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_Fpl1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_FPL2 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_Fpl2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents Button_KNT As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TextBox_KNT As System.Windows.Forms.TextBox
    Public WithEvents NumericUpDown_Gotowka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_Reszta As System.Windows.Forms.Label
    Public WithEvents Label_DoZaplaty As System.Windows.Forms.Label
    Public WithEvents RadioButton_Faktura As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton_Paragon As System.Windows.Forms.RadioButton
    Friend WithEvents Button_KNT_ODB As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents TextBox_KNT_ODB As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
