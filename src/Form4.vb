''' <summary>
''' Dialog for entering a quantity and a price, keeping a third field equal to their product and
''' reporting OK or Cancel to the caller through DialogResult. On load and whenever one of the
''' numeric boxes gains focus, its text is highlighted so typing replaces the old value.
''' </summary>
Public Class Form4
    Inherits JK_Bibliotekax_4.Form_Pusta

    Dim _load As Boolean = True
    Dim JK_Progres As New JK_Bibliotekax_4.JK_Progress()

    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        SS_Dolny.Visible = False
        SS_Gorny.Visible = True

        ' Selecting past the length of Value.ToString lets the highlight cover all of the
        ' displayed text even when it is longer. For example, a value of 5 gives a selection
        ' length of 4.
        NumericUpDown_Ilosc.Select(0, NumericUpDown_Ilosc.Value.ToString.Length + 3)
        NumericUpDown_Ilosc.Select()
        NumericUpDown_Ilosc.Focus()

    End Sub

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()

    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click

        ' Setting DialogResult before Close is what lets the code that called ShowDialog see which
        ' button ended the dialog.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub NumericUpDown_Ilosc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Ilosc.GotFocus
        NumericUpDown_Ilosc.Select(0, NumericUpDown_Ilosc.Value.ToString.Length + 4)
        NumericUpDown_Ilosc.Select()
    End Sub

    Private Sub NumericUpDown_Ilosc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Ilosc.ValueChanged
        ' For example, a quantity of 3 and a price of 2.50 give 7.50. The product must fit within
        ' Wartosc's Minimum and Maximum, or assigning Value throws.
        NumericUpDown_Wartosc.Value = NumericUpDown_Ilosc.Value * NumericUpDown_Cena.Value
    End Sub

    Private Sub NumericUpDown_Cena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Cena.GotFocus
        NumericUpDown_Cena.Select(0, NumericUpDown_Cena.Value.ToString.Length + 6)
        NumericUpDown_Cena.Select()
    End Sub

    Private Sub NumericUpDown_Cena_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Cena.ValueChanged
        NumericUpDown_Wartosc.Value = NumericUpDown_Ilosc.Value * NumericUpDown_Cena.Value
    End Sub

    Private Sub NumericUpDown_Wartosc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Wartosc.GotFocus
        NumericUpDown_Wartosc.Select(0, NumericUpDown_Wartosc.Value.ToString.Length + 3)
        NumericUpDown_Wartosc.Select()
    End Sub

End Class
