''' <summary>
''' Drives Form1 through its line-item workflow. Looking up an item code fills the name, unit, stock
''' and price. Quantity and price combine into a line value, and lines are added, coloured, edited,
''' deleted and renumbered on the DGV_Towary grid. Each test opens a fresh form with Uruchom and
''' usually sets ComboBox_Dokument first, because price rounding and stock colouring depend on the
''' document type. Dispose calls Zamknij after every test. Kolor reads the text colour of a row's
''' code cell, which turns red when a line exceeds stock.
''' </summary>
Public Class Test_Pozycje
    Implements IDisposable

    Private Shared Function Kolor(forma As Form1, wiersz As Integer) As Color
        Return forma.DGV_Towary.Rows(wiersz).Cells("DGV_Towary_Kod").Style.ForeColor
    End Function

    <Fact>
    Sub Wyszukanie_towaru_stan_i_cena_z_wazonej_cennika_lub_zero()
        Dim forma As Form1 = Uruchom()
        forma.ComboBox_Dokument.Text = "RW"
        Wybierz(forma, "GWOZDZ")
        Assert.Equal("Gwoździe budowlane 50 mm", forma.Label_Nazwa_TWR.Text)
        Assert.Equal("KG", forma.Label_JM.Text)
        Assert.Equal("0,0000", forma.Label_IloscAKT.Text.Trim)
        ' On RW the price keeps three decimals, 8.456; the PW test below expects 8.46 for the same
        ' item.
        Assert.Equal(8.456D, forma.NumericUpDown_Cena.Value)
        Wybierz(forma, "KLEJ")
        Assert.Equal("0,00", forma.Label_IloscAKT.Text)
        Assert.Equal(19.999D, forma.NumericUpDown_Cena.Value)
        Wybierz(forma, "LAKIER")
        ' LAKIER has no price, so the price field falls back to 0.
        Assert.Equal(0D, forma.NumericUpDown_Cena.Value)
        ' The second warehouse changes both stock and price: DESKA shows 3 units at 10 here,
        ' against 12 units at 12.5417 in the first.
        forma.ComboBox_Magazyn.SelectedIndex = 1
        Wybierz(forma, "DESKA")
        Assert.Equal("3,0000", forma.Label_IloscAKT.Text.Trim)
        Assert.Equal(10D, forma.NumericUpDown_Cena.Value)
        ' Clearing the index selection blanks the name and unit labels and zeroes the price.
        forma.ComboBox_Indeks.SelectedIndex = -1
        Assert.Equal("", forma.Label_Nazwa_TWR.Text)
        Assert.Equal("", forma.Label_JM.Text)
        Assert.Equal(0D, forma.NumericUpDown_Cena.Value)
    End Sub

    <Fact>
    Sub Cena_na_dokumencie_przychodowym_zaokraglona()
        Dim forma As Form1 = Uruchom()
        forma.ComboBox_Dokument.Text = "PW"
        Wybierz(forma, "DESKA")
        ' PW rounds prices to two places: 12.5417 gives 12.54, 8.456 gives 8.46 and 19.999 gives
        ' 20.
        Assert.Equal(12.54D, forma.NumericUpDown_Cena.Value)
        Wybierz(forma, "GWOZDZ")
        Assert.Equal(8.46D, forma.NumericUpDown_Cena.Value)
        Wybierz(forma, "KLEJ")
        Assert.Equal(20D, forma.NumericUpDown_Cena.Value)
    End Sub

    <Fact>
    Sub Wartosc_po_opuszczeniu_ilosci_i_ceny()
        Dim forma As Form1 = Uruchom()
        ' With CheckBox1 unchecked, leaving the price field only computes the value and adds no
        ' line, so the value can be checked on its own.
        forma.CheckBox1.Checked = False
        Wybierz(forma, "GWOZDZ")
        forma.NumericUpDown_Ilosc.Focus()
        forma.NumericUpDown_Ilosc.Value = 2
        forma.NumericUpDown_Cena.Focus()
        ' The value is computed when focus leaves the quantity: 2 × 8.456 = 16.912.
        Assert.Equal(16.912D, forma.NumericUpDown_Wartosc.Value)
        forma.NumericUpDown_Cena.Value = 3
        forma.ComboBox_Indeks.Focus()
        ' Leaving the price recomputes it: 2 × 3 = 6.
        Assert.Equal(6D, forma.NumericUpDown_Wartosc.Value)
    End Sub

    <Fact>
    Sub Dodanie_pozycji_przyciskiem_F2_i_po_cenie()
        Dim forma As Form1 = Uruchom()
        forma.ComboBox_Dokument.Text = "PW"
        forma.CheckBox1.Checked = False
        Pozycja(forma, "DESKA", 3)
        Dim wiersz As DataGridViewRow = forma.DGV_Towary.Rows(0)
        ' The expected value is 3 × 12.54 = 37.62, and the last column holds 12.0, DESKA's stock
        ' in the first warehouse.
        Assert.Equal({1, 1, "DESKA", "Deska sosnowa 100x25", "SZT", 3D, 12.54D, 37.62D, 12.0R},
                     {wiersz.Cells("DGV_Towary_id").Value, wiersz.Cells("Column1").Value, wiersz.Cells("DGV_Towary_Kod").Value, wiersz.Cells("DGV_Towary_Nazwa").Value,
                      wiersz.Cells("DGV_Towary_JMsurowca").Value, wiersz.Cells("DGV_Towary_Ilosc").Value, wiersz.Cells("DGV_Towary_Cena").Value,
                      wiersz.Cells("DGV_Towary_Wartosc").Value, wiersz.Cells("DGV_Towary_IloscRW").Value})
        ' After a line is added, the index and quantity fields are reset for the next one.
        Assert.Equal("", forma.ComboBox_Indeks.Text)
        Assert.Equal(0D, forma.NumericUpDown_Ilosc.Value)

        Wybierz(forma, "GWOZDZ")
        forma.NumericUpDown_Ilosc.Focus()
        forma.NumericUpDown_Ilosc.Value = 2
        ' F2 pressed in the price field adds the line without leaving the field.
        Klawisz(forma.NumericUpDown_Cena, Keys.F2)
        Assert.Equal(2, forma.DGV_Towary.Rows(1).Cells("Column1").Value)

        ' With CheckBox1 checked, leaving the price field adds the line, so moving focus back to
        ' the index yields a third row.
        forma.CheckBox1.Checked = True
        Wybierz(forma, "KLEJ")
        forma.NumericUpDown_Ilosc.Focus()
        forma.NumericUpDown_Ilosc.Value = 1
        forma.NumericUpDown_Cena.Focus()
        forma.ComboBox_Indeks.Focus()
        Assert.Equal(3, forma.DGV_Towary.Rows.Count)
        ' The document total is 37.62 + 2 × 8.46 + 1 × 20 = 74.54.
        Assert.Equal("74,54", forma.Label_Wartosc_Dok.Text.Trim)

        ' LAKIER is expected to add no fourth row.
        Pozycja(forma, "LAKIER", 1)
        Assert.Equal(3, forma.DGV_Towary.Rows.Count)
    End Sub

    <Fact>
    Sub Pozycje_ponad_stan_na_czerwono_poza_przychodem()
        Dim forma As Form1 = Uruchom()
        forma.ComboBox_Dokument.Text = "RW"
        Pozycja(forma, "DESKA", 5)
        ' DESKA has 12 in stock, so 5 alone is within it and row 0 stays uncoloured.
        Pozycja(forma, "GWOZDZ", 0.5D)
        Assert.NotEqual(Color.Red, Kolor(forma, 0))
        Pozycja(forma, "DESKA", 8)
        ' 5 + 8 = 13 exceeds 12, so both DESKA rows turn red; the GWOZDZ row at 0.5 against a
        ' stock of 0 is red too.
        Assert.Equal({Color.Red, Color.Red, Color.Red}, {Kolor(forma, 0), Kolor(forma, 1), Kolor(forma, 2)})
        Assert.Equal({1, 2, 3}, forma.DGV_Towary.Rows.Cast(Of DataGridViewRow).Select(Function(w) CInt(w.Cells("Column1").Value)))
        ' The form is closed and reopened so the PW check starts from an empty grid.
        Zamknij()

        forma = Uruchom()
        forma.ComboBox_Dokument.Text = "PW"
        Pozycja(forma, "DESKA", 5)
        Pozycja(forma, "DESKA", 8)
        ' On PW the same 13 units colour nothing, because stock is not checked on receipts.
        Assert.NotEqual(Color.Red, Kolor(forma, 0))
        Assert.NotEqual(Color.Red, Kolor(forma, 1))
    End Sub

    <Fact>
    Sub Edycja_pozycji_OK_zapisuje_Anuluj_nie()
        Dim forma As Form1 = Uruchom()
        forma.ComboBox_Dokument.Text = "RW"
        Pozycja(forma, "GWOZDZ", 1)
        Pozycja(forma, "DESKA", 2)
        ' Selecting a cell in a row enables the edit button.
        forma.DGV_Towary.CurrentCell = forma.DGV_Towary.Rows(1).Cells("Column1")
        Assert.True(forma.Button_Edytuj.Enabled)
        ' Odpowiedz is given the Form4 handler before the click, because the handler has to act on
        ' the window that the click opens.
        Odpowiedz("Form4", Sub(okno)
                               Dim edycja As Form4 = okno
                               Assert.Equal("DESKA", edycja.TextBox_Kod.Text)
                               edycja.NumericUpDown_Ilosc.Value = 20
                               edycja.NumericUpDown_Cena.Value = 2.5D
                               ' Form4 computes its own value: 20 × 2.5 = 50.
                               Assert.Equal(50D, edycja.NumericUpDown_Wartosc.Value)
                               edycja.Button_Zapisz.PerformClick()
                           End Sub)
        forma.Button_Edytuj.PerformClick()
        Assert.Equal({20D, 2.5D, 50D}, {forma.DGV_Towary.Rows(1).Cells("DGV_Towary_Ilosc").Value, forma.DGV_Towary.Rows(1).Cells("DGV_Towary_Cena").Value, forma.DGV_Towary.Rows(1).Cells("DGV_Towary_Wartosc").Value})
        ' The total is 50 + 8.456 = 58.456, shown as 58,46; the row turns red because 20 exceeds
        ' DESKA's stock of 12.
        Assert.Equal("58,46", forma.Label_Wartosc_Dok.Text.Trim)
        Assert.Equal(Color.Red, Kolor(forma, 1))

        Odpowiedz("Form4", Sub(okno)
                               CType(okno, Form4).NumericUpDown_Ilosc.Value = 1
                               CType(okno, Form4).Button_Zamknij.PerformClick()
                           End Sub)
        ' Closing Form4 with Button_Zamknij discards the change, so the quantity stays 20.
        forma.Button_Edytuj.PerformClick()
        Assert.Equal(20D, forma.DGV_Towary.Rows(1).Cells("DGV_Towary_Ilosc").Value)
    End Sub

    <Fact>
    Sub Usuniecie_pozycji_numeruje_i_przelicza()
        Dim forma As Form1 = Uruchom()
        forma.ComboBox_Dokument.Text = "RW"
        Pozycja(forma, "DESKA", 5)
        Pozycja(forma, "DESKA", 8)
        ' A quantity of 0 adds no row, so three rows exist before the delete.
        Pozycja(forma, "KLEJ", 0)
        Pozycja(forma, "GWOZDZ", 1)
        forma.DGV_Towary.CurrentCell = forma.DGV_Towary.Rows(1).Cells("Column1")
        ' Deleting the second DESKA row leaves DESKA 5 and GWOZDZ 1, renumbered 1 and 2.
        forma.Button_Kosz.PerformClick()
        Assert.Equal(2, forma.DGV_Towary.Rows.Count)
        Assert.Equal({1, 2}, forma.DGV_Towary.Rows.Cast(Of DataGridViewRow).Select(Function(w) CInt(w.Cells("Column1").Value)))
        ' DESKA 5 now fits within the stock of 12, so its colour returns to black.
        Assert.Equal(Color.Black, Kolor(forma, 0))
        ' The total is recomputed as 5 × 12.5417 + 8.456 = 71.1645, shown as 71,16.
        Assert.Equal("71,16", forma.Label_Wartosc_Dok.Text.Trim)
        ' With no selection, both the delete and edit buttons are disabled.
        forma.DGV_Towary.ClearSelection()
        Assert.False(forma.Button_Kosz.Enabled)
        Assert.False(forma.Button_Edytuj.Enabled)
    End Sub

    <Fact>
    Sub Numer_dokumentu_tylko_cyfry_i_Backspace()
        Dim forma As Form1 = Uruchom()
        ' Trace: '1' and '2' are kept, 'a' and '-' are rejected, '3' is kept and then removed by
        ' Backspace (ChrW(8)), and '4' is kept, giving "124".
        Pisz(forma.TextBox_NrDok, "12a-3" & ChrW(8) & "4")
        Assert.Equal("124", forma.TextBox_NrDok.Text)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Zamknij()
    End Sub

End Class
