<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label_Nazwa = New System.Windows.Forms.Label()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.DGV_Towary = New System.Windows.Forms.DataGridView()
        Me.DGV_Towary_Magazyn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Stan = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label_Nazwa)
        Me.GroupBox2.Controls.Add(Me.Button_Zamknij)
        Me.GroupBox2.Controls.Add(Me.DGV_Towary)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(394, 417)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Stany towaru na magazynach"
        '
        'Label_Nazwa
        '
        Me.Label_Nazwa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Nazwa.BackColor = System.Drawing.Color.White
        Me.Label_Nazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Nazwa.Location = New System.Drawing.Point(6, 19)
        Me.Label_Nazwa.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Nazwa.Name = "Label_Nazwa"
        Me.Label_Nazwa.Size = New System.Drawing.Size(338, 20)
        Me.Label_Nazwa.TabIndex = 26
        Me.Label_Nazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = CType(resources.GetObject("Button_Zamknij.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.FlatAppearance.BorderSize = 0
        Me.Button_Zamknij.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zamknij.Image = CType(resources.GetObject("Button_Zamknij.Image"), System.Drawing.Image)
        Me.Button_Zamknij.Location = New System.Drawing.Point(350, 373)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(38, 38)
        Me.Button_Zamknij.TabIndex = 9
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Towary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Towary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Towary_Magazyn, Me.DGV_Towary_Stan})
        Me.DGV_Towary.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Towary.Location = New System.Drawing.Point(6, 45)
        Me.DGV_Towary.MultiSelect = False
        Me.DGV_Towary.Name = "DGV_Towary"
        Me.DGV_Towary.RowHeadersVisible = False
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Towary.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Towary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Towary.Size = New System.Drawing.Size(338, 366)
        Me.DGV_Towary.TabIndex = 1
        Me.DGV_Towary.VirtualMode = True
        '
        'DGV_Towary_Magazyn
        '
        Me.DGV_Towary_Magazyn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Towary_Magazyn.DataPropertyName = "Magazyn"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary_Magazyn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Towary_Magazyn.HeaderText = "Magazyn"
        Me.DGV_Towary_Magazyn.Name = "DGV_Towary_Magazyn"
        '
        'DGV_Towary_Stan
        '
        Me.DGV_Towary_Stan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Towary_Stan.DataPropertyName = "dostepne"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = "0"
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Stan.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_Towary_Stan.HeaderText = "Stan"
        Me.DGV_Towary_Stan.Name = "DGV_Towary_Stan"
        Me.DGV_Towary_Stan.Width = 68
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 438)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form7"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "JK_OPT_Detal"
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DGV_Towary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents DGV_Towary As System.Windows.Forms.DataGridView
    Friend WithEvents Label_Nazwa As System.Windows.Forms.Label
    Friend WithEvents DGV_Towary_Magazyn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Stan As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
