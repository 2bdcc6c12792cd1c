<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label_Zaplac_Brutto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button_Zaplac As System.Windows.Forms.Button
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_AnulujParagon As System.Windows.Forms.Button
    Friend WithEvents GroupBox_WZ1 As System.Windows.Forms.GroupBox
    Friend WithEvents DGV_Pozycje_WZ1 As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel_Przyciski_Glowne As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox_Szukaj As System.Windows.Forms.TextBox
    Friend WithEvents Button_Cena_WZ As System.Windows.Forms.Button
    Friend WithEvents Button_Ilosc_WZ As System.Windows.Forms.Button
    Friend WithEvents Button_Rabat_WZ As System.Windows.Forms.Button
    Friend WithEvents Button_przenies_do_WZ As System.Windows.Forms.Button
    Friend WithEvents Button_Usun_WZ As System.Windows.Forms.Button
    Friend WithEvents Button_Dodaj_na_WZ As System.Windows.Forms.Button
    Friend WithEvents Button_Operator As System.Windows.Forms.Button
    Friend WithEvents Button_Rabat_Calosci As System.Windows.Forms.Button
    Friend WithEvents GroupBox_KNT As System.Windows.Forms.GroupBox
    Friend WithEvents Button_KNT As System.Windows.Forms.Button
    Friend WithEvents Label_Zaplac_Netto As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_KNT_Szczegoly As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button_Drukuj_WZ1 As System.Windows.Forms.Button
    Friend WithEvents Button_Drukuj_WZ2 As System.Windows.Forms.Button
    Friend WithEvents Button_StanKasy As System.Windows.Forms.Button
    Friend WithEvents Button_Zasoby As System.Windows.Forms.Button
    Friend WithEvents GroupBox_WZ2 As System.Windows.Forms.GroupBox
    Friend WithEvents DGV_Pozycje_WZ2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label_KNT_Adres As System.Windows.Forms.Label
    Friend WithEvents Label_KNT_NIP As System.Windows.Forms.Label
    Friend WithEvents Label_KNT_Nazwa As System.Windows.Forms.Label
    Friend WithEvents DGV_Pozycje_WZ1_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_Kod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_Dostepne As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_Ilosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_JM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_CenaNetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_CenaBrutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_CenaPoRabacie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ1_Wartosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_Kod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_Dostepne As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_Ilosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_JM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_CenaNetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_CenaBrutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_CenaPoRabacie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycje_WZ2_Wartosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_Zmien_WZ As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
