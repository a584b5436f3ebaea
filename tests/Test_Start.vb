''' <summary>
''' Checks what Form1 shows right after opening: the title, the document-type, contractor, warehouse
''' and category lists, and the first item with its name, unit, stock and price. It also checks that
''' parameters passed to Uruchom as name and value pairs replace defaults such as the Indeks field
''' length and the document-type filter.
''' </summary>
Public Class Test_Start
    Implements IDisposable

    <Fact>
    Sub Start_wypelnia_listy_i_pierwszy_towar()
        Dim forma As Form1 = Uruchom()
        Assert.Equal("Szybkie Dokumenty [DEMO ver.1.0.0.0]", forma.Text)
        Assert.Equal("PW", forma.ComboBox_Dokument.GetItemText(forma.ComboBox_Dokument.Items(0)))
        Assert.Equal(3, forma.ComboBox_KNT.Items.Count)
        Assert.Equal("DREWBUD - Drewbud Sp. z o.o.", forma.ComboBox_KNT.Text)
        Assert.Equal(2, forma.ComboBox_Magazyn.Items.Count)
        Assert.Equal("PRODUKCJA", forma.ComboBox_Konto.Text)
        Assert.Equal("DESKA", forma.ComboBox_Indeks.Text)
        Assert.Equal("Deska sosnowa 100x25", forma.Label_Nazwa_TWR.Text)
        Assert.Equal("SZT", forma.Label_JM.Text)
        Assert.Equal("12,0000", forma.Label_IloscAKT.Text.Trim)
        ' The price is rounded to four places before comparing, so only 12.5417 is checked and any
        ' further decimals are ignored.
        Assert.Equal(12.5417D, Math.Round(forma.NumericUpDown_Cena.Value, 4))
        Assert.Equal(12, forma.ComboBox_Indeks.MaxLength)
    End Sub

    <Fact>
    Sub Zapisany_parametr_zastepuje_domyslny()
        Dim forma As Form1 = Uruchom("Maksymalna ilość znaków w polu Indeks", "5", "Filtr SQL defincji dokumentów", "DDf_Symbol like 'RW%'")
        Assert.Equal(5, forma.ComboBox_Indeks.MaxLength)
        ' The SQL filter parameter limits the document types to symbols starting with RW.
        Assert.Equal({"RW", "RW1"}, Teksty(forma.ComboBox_Dokument))
        Assert.Equal(1, forma.ComboBox_Dokument.SelectedIndex)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Zamknij()
    End Sub

End Class
