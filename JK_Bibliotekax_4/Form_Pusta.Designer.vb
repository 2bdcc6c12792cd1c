<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Pusta
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If disposing AndAlso _Form_Opcje IsNot Nothing Then
                _Form_Opcje.Dispose()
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
        Me.JK_Status_Bar = New System.Windows.Forms.Panel()
        Me.TS_Lewy = New System.Windows.Forms.ToolStrip()
        Me.TSL_Status = New System.Windows.Forms.ToolStripLabel()
        Me.TS_Srodkowy = New System.Windows.Forms.ToolStrip()
        Me.TS_Prawy = New System.Windows.Forms.ToolStrip()
        Me.TSDDB_Menu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TSMI_ZmianaHasla = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Operatorzy = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_Konfiguracja = New System.Windows.Forms.ToolStripMenuItem()
        Me.JK_Status_Bar.SuspendLayout()
        Me.TS_Lewy.SuspendLayout()
        Me.TS_Prawy.SuspendLayout()
        Me.SuspendLayout()
        '
        'JK_Status_Bar
        '
        Me.JK_Status_Bar.Controls.Add(Me.TS_Lewy)
        Me.JK_Status_Bar.Controls.Add(Me.TS_Srodkowy)
        Me.JK_Status_Bar.Controls.Add(Me.TS_Prawy)
        Me.JK_Status_Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JK_Status_Bar.Location = New System.Drawing.Point(0, 237)
        Me.JK_Status_Bar.Name = "JK_Status_Bar"
        Me.JK_Status_Bar.Size = New System.Drawing.Size(384, 25)
        Me.JK_Status_Bar.TabIndex = 0
        '
        'TS_Lewy
        '
        Me.TS_Lewy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TS_Lewy.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TS_Lewy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL_Status})
        Me.TS_Lewy.Location = New System.Drawing.Point(0, 0)
        Me.TS_Lewy.Name = "TS_Lewy"
        Me.TS_Lewy.Size = New System.Drawing.Size(250, 25)
        Me.TS_Lewy.TabIndex = 0
        '
        'TSL_Status
        '
        Me.TSL_Status.Name = "TSL_Status"
        Me.TSL_Status.Size = New System.Drawing.Size(0, 22)
        '
        'TS_Srodkowy
        '
        Me.TS_Srodkowy.Dock = System.Windows.Forms.DockStyle.Right
        Me.TS_Srodkowy.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TS_Srodkowy.Location = New System.Drawing.Point(250, 0)
        Me.TS_Srodkowy.Name = "TS_Srodkowy"
        Me.TS_Srodkowy.Size = New System.Drawing.Size(40, 25)
        Me.TS_Srodkowy.TabIndex = 1
        Me.TS_Srodkowy.Visible = False
        '
        'TS_Prawy
        '
        Me.TS_Prawy.Dock = System.Windows.Forms.DockStyle.Right
        Me.TS_Prawy.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TS_Prawy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSDDB_Menu})
        Me.TS_Prawy.Location = New System.Drawing.Point(290, 0)
        Me.TS_Prawy.Name = "TS_Prawy"
        Me.TS_Prawy.Size = New System.Drawing.Size(94, 25)
        Me.TS_Prawy.TabIndex = 2
        '
        'TSDDB_Menu
        '
        Me.TSDDB_Menu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDDB_Menu.DropDownDirection = System.Windows.Forms.ToolStripDropDownDirection.AboveLeft
        Me.TSDDB_Menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_ZmianaHasla, Me.TSMI_Operatorzy, Me.TSMI_Konfiguracja})
        Me.TSDDB_Menu.Name = "TSDDB_Menu"
        Me.TSDDB_Menu.Size = New System.Drawing.Size(51, 22)
        Me.TSDDB_Menu.Text = "Menu"
        '
        'TSMI_ZmianaHasla
        '
        Me.TSMI_ZmianaHasla.Name = "TSMI_ZmianaHasla"
        Me.TSMI_ZmianaHasla.Size = New System.Drawing.Size(180, 22)
        Me.TSMI_ZmianaHasla.Text = "Zmiana hasła"
        Me.TSMI_ZmianaHasla.Visible = False
        '
        'TSMI_Operatorzy
        '
        Me.TSMI_Operatorzy.Name = "TSMI_Operatorzy"
        Me.TSMI_Operatorzy.Size = New System.Drawing.Size(180, 22)
        Me.TSMI_Operatorzy.Text = "Operatorzy"
        Me.TSMI_Operatorzy.Visible = False
        '
        'TSMI_Konfiguracja
        '
        Me.TSMI_Konfiguracja.Name = "TSMI_Konfiguracja"
        Me.TSMI_Konfiguracja.Size = New System.Drawing.Size(180, 22)
        Me.TSMI_Konfiguracja.Text = "Konfiguracja"
        Me.TSMI_Konfiguracja.Visible = False
        '
        'Form_Pusta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 262)
        Me.Controls.Add(Me.JK_Status_Bar)
        Me.Name = "Form_Pusta"
        Me.Text = "Form_Pusta"
        Me.JK_Status_Bar.ResumeLayout(False)
        Me.JK_Status_Bar.PerformLayout()
        Me.TS_Lewy.ResumeLayout(False)
        Me.TS_Lewy.PerformLayout()
        Me.TS_Prawy.ResumeLayout(False)
        Me.TS_Prawy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents JK_Status_Bar As System.Windows.Forms.Panel
    Public WithEvents TS_Lewy As System.Windows.Forms.ToolStrip
    Public WithEvents TSL_Status As System.Windows.Forms.ToolStripLabel
    Public WithEvents TS_Srodkowy As System.Windows.Forms.ToolStrip
    Friend WithEvents TS_Prawy As System.Windows.Forms.ToolStrip
    Friend WithEvents TSDDB_Menu As System.Windows.Forms.ToolStripDropDownButton
    Public WithEvents TSMI_ZmianaHasla As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_Operatorzy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_Konfiguracja As System.Windows.Forms.ToolStripMenuItem
End Class
