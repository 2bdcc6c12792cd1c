<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button00 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.DGV_Towary = New System.Windows.Forms.DataGridView()
        Me.Button_Filtruj_Kasuj = New System.Windows.Forms.Button()
        Me.Button_Wybierz = New System.Windows.Forms.Button()
        Me.TextBox_Szukaj = New System.Windows.Forms.TextBox()
        Me.Button_Filtruj = New System.Windows.Forms.Button()
        Me.DGV_Towary_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Kod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_JM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Cena_Netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Cena_Brutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Cena_BruttoPoRabacie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Stan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGV_Towary, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(992, 697)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Button00)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(986, 51)
        Me.FlowLayoutPanel1.TabIndex = 17
        '
        'Button00
        '
        Me.Button00.AutoSize = True
        Me.Button00.BackgroundImage = CType(resources.GetObject("Button00.BackgroundImage"), System.Drawing.Image)
        Me.Button00.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button00.FlatAppearance.BorderSize = 0
        Me.Button00.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button00.Image = CType(resources.GetObject("Button00.Image"), System.Drawing.Image)
        Me.Button00.Location = New System.Drawing.Point(3, 3)
        Me.Button00.Name = "Button00"
        Me.Button00.Size = New System.Drawing.Size(188, 45)
        Me.Button00.TabIndex = 9
        Me.Button00.Text = "Grupa nadrzędna"
        Me.Button00.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button00.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_Zamknij)
        Me.GroupBox2.Controls.Add(Me.DGV_Towary)
        Me.GroupBox2.Controls.Add(Me.Button_Filtruj_Kasuj)
        Me.GroupBox2.Controls.Add(Me.Button_Wybierz)
        Me.GroupBox2.Controls.Add(Me.TextBox_Szukaj)
        Me.GroupBox2.Controls.Add(Me.Button_Filtruj)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 57)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(992, 640)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lista towarów"
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = CType(resources.GetObject("Button_Zamknij.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.FlatAppearance.BorderSize = 0
        Me.Button_Zamknij.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zamknij.Image = CType(resources.GetObject("Button_Zamknij.Image"), System.Drawing.Image)
        Me.Button_Zamknij.Location = New System.Drawing.Point(863, 596)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(123, 38)
        Me.Button_Zamknij.TabIndex = 9
        Me.Button_Zamknij.Text = "Zamknij"
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'DGV_Towary
        '
        Me.DGV_Towary.AllowUserToAddRows = False
        Me.DGV_Towary.AllowUserToDeleteRows = False
        Me.DGV_Towary.AllowUserToResizeColumns = False
        Me.DGV_Towary.AllowUserToResizeRows = False
        Me.DGV_Towary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Towary.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DGV_Towary.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Towary.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Towary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Towary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Towary_ID, Me.DGV_Towary_Kod, Me.DGV_Towary_Nazwa, Me.DGV_Towary_JM, Me.DGV_Towary_Cena_Netto, Me.DGV_Towary_Cena_Brutto, Me.DGV_Towary_Cena_BruttoPoRabacie, Me.DGV_Towary_Stan})
        Me.DGV_Towary.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Towary.Location = New System.Drawing.Point(6, 19)
        Me.DGV_Towary.MultiSelect = False
        Me.DGV_Towary.Name = "DGV_Towary"
        Me.DGV_Towary.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Towary.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Towary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Towary.Size = New System.Drawing.Size(980, 571)
        Me.DGV_Towary.TabIndex = 1
        Me.DGV_Towary.VirtualMode = True
        '
        'Button_Filtruj_Kasuj
        '
        Me.Button_Filtruj_Kasuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Filtruj_Kasuj.BackgroundImage = CType(resources.GetObject("Button_Filtruj_Kasuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Filtruj_Kasuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Filtruj_Kasuj.Enabled = False
        Me.Button_Filtruj_Kasuj.FlatAppearance.BorderSize = 0
        Me.Button_Filtruj_Kasuj.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Filtruj_Kasuj.Image = CType(resources.GetObject("Button_Filtruj_Kasuj.Image"), System.Drawing.Image)
        Me.Button_Filtruj_Kasuj.Location = New System.Drawing.Point(568, 596)
        Me.Button_Filtruj_Kasuj.Name = "Button_Filtruj_Kasuj"
        Me.Button_Filtruj_Kasuj.Size = New System.Drawing.Size(123, 38)
        Me.Button_Filtruj_Kasuj.TabIndex = 8
        Me.Button_Filtruj_Kasuj.Text = "Wyczyść"
        Me.Button_Filtruj_Kasuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Filtruj_Kasuj.UseVisualStyleBackColor = True
        '
        'Button_Wybierz
        '
        Me.Button_Wybierz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Wybierz.BackgroundImage = CType(resources.GetObject("Button_Wybierz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Wybierz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Wybierz.Enabled = False
        Me.Button_Wybierz.FlatAppearance.BorderSize = 0
        Me.Button_Wybierz.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Wybierz.Image = CType(resources.GetObject("Button_Wybierz.Image"), System.Drawing.Image)
        Me.Button_Wybierz.Location = New System.Drawing.Point(734, 596)
        Me.Button_Wybierz.Name = "Button_Wybierz"
        Me.Button_Wybierz.Size = New System.Drawing.Size(123, 38)
        Me.Button_Wybierz.TabIndex = 7
        Me.Button_Wybierz.Text = "Wybierz"
        Me.Button_Wybierz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Wybierz.UseVisualStyleBackColor = True
        '
        'TextBox_Szukaj
        '
        Me.TextBox_Szukaj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Szukaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Szukaj.Location = New System.Drawing.Point(6, 596)
        Me.TextBox_Szukaj.Name = "TextBox_Szukaj"
        Me.TextBox_Szukaj.Size = New System.Drawing.Size(427, 38)
        Me.TextBox_Szukaj.TabIndex = 0
        '
        'Button_Filtruj
        '
        Me.Button_Filtruj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Filtruj.BackgroundImage = CType(resources.GetObject("Button_Filtruj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Filtruj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Filtruj.Enabled = False
        Me.Button_Filtruj.FlatAppearance.BorderSize = 0
        Me.Button_Filtruj.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Filtruj.Image = CType(resources.GetObject("Button_Filtruj.Image"), System.Drawing.Image)
        Me.Button_Filtruj.Location = New System.Drawing.Point(439, 596)
        Me.Button_Filtruj.Name = "Button_Filtruj"
        Me.Button_Filtruj.Size = New System.Drawing.Size(123, 38)
        Me.Button_Filtruj.TabIndex = 6
        Me.Button_Filtruj.Text = "Filtruj"
        Me.Button_Filtruj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Filtruj.UseVisualStyleBackColor = True
        '
        'DGV_Towary_ID
        '
        Me.DGV_Towary_ID.DataPropertyName = "Twr_TwrId"
        Me.DGV_Towary_ID.HeaderText = "id"
        Me.DGV_Towary_ID.Name = "DGV_Towary_ID"
        Me.DGV_Towary_ID.Visible = False
        '
        'DGV_Towary_Kod
        '
        Me.DGV_Towary_Kod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_Towary_Kod.DataPropertyName = "Twr_Kod"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Kod.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Towary_Kod.HeaderText = "Kod"
        Me.DGV_Towary_Kod.Name = "DGV_Towary_Kod"
        Me.DGV_Towary_Kod.Width = 62
        '
        'DGV_Towary_Nazwa
        '
        Me.DGV_Towary_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Towary_Nazwa.DataPropertyName = "twr_Nazwa"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary_Nazwa.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Towary_Nazwa.HeaderText = "Nazwa"
        Me.DGV_Towary_Nazwa.Name = "DGV_Towary_Nazwa"
        '
        'DGV_Towary_JM
        '
        Me.DGV_Towary_JM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_Towary_JM.DataPropertyName = "twr_JM"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_JM.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Towary_JM.HeaderText = "J.M."
        Me.DGV_Towary_JM.Name = "DGV_Towary_JM"
        Me.DGV_Towary_JM.Width = 63
        '
        'DGV_Towary_Cena_Netto
        '
        Me.DGV_Towary_Cena_Netto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_Towary_Cena_Netto.DataPropertyName = "Cena_Netto"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0,00"
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Cena_Netto.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Towary_Cena_Netto.HeaderText = "Cena netto"
        Me.DGV_Towary_Cena_Netto.Name = "DGV_Towary_Cena_Netto"
        Me.DGV_Towary_Cena_Netto.Width = 113
        '
        'DGV_Towary_Cena_Brutto
        '
        Me.DGV_Towary_Cena_Brutto.DataPropertyName = "Cena_Brutto"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0,00"
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Cena_Brutto.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_Towary_Cena_Brutto.HeaderText = "Cena brutto"
        Me.DGV_Towary_Cena_Brutto.Name = "DGV_Towary_Cena_Brutto"
        '
        'DGV_Towary_Cena_BruttoPoRabacie
        '
        Me.DGV_Towary_Cena_BruttoPoRabacie.DataPropertyName = "CenaPoRabacie"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0,00"
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Cena_BruttoPoRabacie.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_Towary_Cena_BruttoPoRabacie.HeaderText = "Cena brutto po rabacie"
        Me.DGV_Towary_Cena_BruttoPoRabacie.Name = "DGV_Towary_Cena_BruttoPoRabacie"
        '
        'DGV_Towary_Stan
        '
        Me.DGV_Towary_Stan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_Towary_Stan.DataPropertyName = "dostepne"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = "0"
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Stan.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_Towary_Stan.HeaderText = "Stan"
        Me.DGV_Towary_Stan.Name = "DGV_Towary_Stan"
        Me.DGV_Towary_Stan.Width = 68
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form3"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "JK_OPT_Detal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DGV_Towary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button00 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents DGV_Towary As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Filtruj_Kasuj As System.Windows.Forms.Button
    Friend WithEvents Button_Wybierz As System.Windows.Forms.Button
    Friend WithEvents TextBox_Szukaj As System.Windows.Forms.TextBox
    Friend WithEvents Button_Filtruj As System.Windows.Forms.Button
    Friend WithEvents DGV_Towary_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Kod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_JM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Cena_Netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Cena_Brutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Cena_BruttoPoRabacie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Stan As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
