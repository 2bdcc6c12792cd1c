<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label_Nazwa = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button_Zamknij = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label_NB = New System.Windows.Forms.Label
        Me.Label_Cena = New System.Windows.Forms.Label
        Me.Label_Przeterminowane = New System.Windows.Forms.Label
        Me.Label_Limit = New System.Windows.Forms.Label
        Me.Label_Termin = New System.Windows.Forms.Label
        Me.Label_FPL = New System.Windows.Forms.Label
        Me.Label_Status = New System.Windows.Forms.Label
        Me.Label_VAT = New System.Windows.Forms.Label
        Me.Label_NIP = New System.Windows.Forms.Label
        Me.Label_Adres = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        MyBase._Form_Opcje.Location = New System.Drawing.Point(154, 154)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 195)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "forma płatności:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(260, 195)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "termin płatności:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(9, 221)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "limit kredytowy:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(260, 217)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 34)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "kwota przeterminowanych płatności:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Nazwa
        '
        Me.Label_Nazwa.BackColor = System.Drawing.Color.White
        Me.Label_Nazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Nazwa.Location = New System.Drawing.Point(129, 19)
        Me.Label_Nazwa.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Nazwa.Name = "Label_Nazwa"
        Me.Label_Nazwa.Size = New System.Drawing.Size(381, 20)
        Me.Label_Nazwa.TabIndex = 25
        Me.Label_Nazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(12, 23)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "kontrahent:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Button_Zamknij.Location = New System.Drawing.Point(551, 249)
        Me.Button_Zamknij.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(47, 47)
        Me.Button_Zamknij.TabIndex = 26
        Me.Button_Zamknij.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(9, 247)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "cena domyślna:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label_NB)
        Me.GroupBox1.Controls.Add(Me.Label_Cena)
        Me.GroupBox1.Controls.Add(Me.Label_Przeterminowane)
        Me.GroupBox1.Controls.Add(Me.Label_Limit)
        Me.GroupBox1.Controls.Add(Me.Label_Termin)
        Me.GroupBox1.Controls.Add(Me.Label_FPL)
        Me.GroupBox1.Controls.Add(Me.Label_Status)
        Me.GroupBox1.Controls.Add(Me.Label_VAT)
        Me.GroupBox1.Controls.Add(Me.Label_NIP)
        Me.GroupBox1.Controls.Add(Me.Label_Adres)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label_Nazwa)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 284)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dane kontrahenta"
        '
        'Label_NB
        '
        Me.Label_NB.BackColor = System.Drawing.Color.White
        Me.Label_NB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_NB.Location = New System.Drawing.Point(410, 139)
        Me.Label_NB.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_NB.Name = "Label_NB"
        Me.Label_NB.Size = New System.Drawing.Size(100, 20)
        Me.Label_NB.TabIndex = 43
        Me.Label_NB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Cena
        '
        Me.Label_Cena.BackColor = System.Drawing.Color.White
        Me.Label_Cena.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Cena.Location = New System.Drawing.Point(129, 243)
        Me.Label_Cena.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Cena.Name = "Label_Cena"
        Me.Label_Cena.Size = New System.Drawing.Size(100, 20)
        Me.Label_Cena.TabIndex = 42
        Me.Label_Cena.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Przeterminowane
        '
        Me.Label_Przeterminowane.BackColor = System.Drawing.Color.White
        Me.Label_Przeterminowane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Przeterminowane.Location = New System.Drawing.Point(410, 217)
        Me.Label_Przeterminowane.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Przeterminowane.Name = "Label_Przeterminowane"
        Me.Label_Przeterminowane.Size = New System.Drawing.Size(100, 20)
        Me.Label_Przeterminowane.TabIndex = 41
        Me.Label_Przeterminowane.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Limit
        '
        Me.Label_Limit.BackColor = System.Drawing.Color.White
        Me.Label_Limit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Limit.Location = New System.Drawing.Point(129, 217)
        Me.Label_Limit.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Limit.Name = "Label_Limit"
        Me.Label_Limit.Size = New System.Drawing.Size(100, 20)
        Me.Label_Limit.TabIndex = 40
        Me.Label_Limit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Termin
        '
        Me.Label_Termin.BackColor = System.Drawing.Color.White
        Me.Label_Termin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Termin.Location = New System.Drawing.Point(410, 191)
        Me.Label_Termin.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Termin.Name = "Label_Termin"
        Me.Label_Termin.Size = New System.Drawing.Size(100, 20)
        Me.Label_Termin.TabIndex = 39
        Me.Label_Termin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_FPL
        '
        Me.Label_FPL.BackColor = System.Drawing.Color.White
        Me.Label_FPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_FPL.Location = New System.Drawing.Point(129, 191)
        Me.Label_FPL.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_FPL.Name = "Label_FPL"
        Me.Label_FPL.Size = New System.Drawing.Size(100, 20)
        Me.Label_FPL.TabIndex = 38
        Me.Label_FPL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Status
        '
        Me.Label_Status.BackColor = System.Drawing.Color.White
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Status.Location = New System.Drawing.Point(129, 165)
        Me.Label_Status.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(381, 20)
        Me.Label_Status.TabIndex = 37
        Me.Label_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_VAT
        '
        Me.Label_VAT.BackColor = System.Drawing.Color.White
        Me.Label_VAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_VAT.Location = New System.Drawing.Point(129, 139)
        Me.Label_VAT.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_VAT.Name = "Label_VAT"
        Me.Label_VAT.Size = New System.Drawing.Size(100, 20)
        Me.Label_VAT.TabIndex = 36
        Me.Label_VAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_NIP
        '
        Me.Label_NIP.BackColor = System.Drawing.Color.White
        Me.Label_NIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_NIP.Location = New System.Drawing.Point(129, 45)
        Me.Label_NIP.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_NIP.Name = "Label_NIP"
        Me.Label_NIP.Size = New System.Drawing.Size(100, 20)
        Me.Label_NIP.TabIndex = 35
        Me.Label_NIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Adres
        '
        Me.Label_Adres.BackColor = System.Drawing.Color.White
        Me.Label_Adres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Adres.Location = New System.Drawing.Point(129, 71)
        Me.Label_Adres.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Adres.Name = "Label_Adres"
        Me.Label_Adres.Size = New System.Drawing.Size(381, 52)
        Me.Label_Adres.TabIndex = 34
        Me.Label_Adres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(12, 91)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(111, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "adres:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(12, 49)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(111, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "NIP:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(9, 170)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(114, 13)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "status:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(12, 143)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "podatnik VAT czynny:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(260, 143)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(144, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "dokument liczony od:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 308)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form6"
        Me.Text = "Kontrahent"
        Me.Controls.SetChildIndex(Me.Button_Zamknij, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label_Nazwa As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label_NB As System.Windows.Forms.Label
    Friend WithEvents Label_Cena As System.Windows.Forms.Label
    Friend WithEvents Label_Przeterminowane As System.Windows.Forms.Label
    Friend WithEvents Label_Limit As System.Windows.Forms.Label
    Friend WithEvents Label_Termin As System.Windows.Forms.Label
    Friend WithEvents Label_FPL As System.Windows.Forms.Label
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents Label_NIP As System.Windows.Forms.Label
    Friend WithEvents Label_Adres As System.Windows.Forms.Label
    Friend WithEvents Label_VAT As System.Windows.Forms.Label

End Class
