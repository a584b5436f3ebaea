''' <summary>
''' Saves documents from Form1 and reads them back from the cdn tables with SQL through Wiersze,
''' matching on this instance's document number. Every test except the demo one clears
''' _Czy_Wersja_Demo after Uruchom, fills the header with Naglowek and adds lines before saving. The
''' demo test keeps the flag and expects a refusal. Other tests cover the header and line checks,
''' the buffer parameter, and a failed attribute write that leaves the status window showing the
''' error.
''' </summary>
Public Class Test_Zapis
    Implements IDisposable

    ''' <summary>A document number no other run has used.</summary>
    Private ReadOnly Numer As Integer = CInt(DateTime.Now.Ticks Mod 1000000000)

    Private Function Dokumenty() As DataRowCollection
        Return Wiersze("SELECT * FROM cdn.DokNag WHERE DoN_NumerNr = " & Numer)
    End Function

    ''' <summary>The header filled: RW, the number, the second contractor, warehouse and category.</summary>
    Private Sub Naglowek(forma As Form1)
        forma.ComboBox_Dokument.Text = "RW"
        forma.TextBox_NrDok.Text = Numer
        forma.ComboBox_KNT.SelectedIndex = 1
        ' The second warehouse is where DESKA is priced at 10, which the saved line prices below
        ' rely on.
        forma.ComboBox_Magazyn.SelectedIndex = 1
        forma.ComboBox_Konto.SelectedIndex = 1
    End Sub

    <Fact>
    Sub Zapis_dokumentu_za_kontrola_licencji()
        Dim forma As Form1 = Uruchom()
        _Czy_Wersja_Demo = False
        Naglowek(forma)
        forma.TextBox_Zlecenie.Text = "ZL-7"
        Pozycja(forma, "DESKA", 2)
        Pozycja(forma, "GWOZDZ", 1.5D)
        ' F3 pressed in the order field saves the document.
        Klawisz(forma.TextBox_Zlecenie, Keys.F3)

        Dim dokument As DataRow = Dokumenty().Cast(Of DataRow).Single
        ' The full number has the form RW/number/year, and the second entries in the header lists
        ' are stored as IDs 2; a saved document defaults to DoN_Bufor 1.
        Assert.Equal({"RW", "RW/" & Numer & "/" & Today.Year, Today, Today, 25000, 25, 2, 2, 2, 1},
                     {dokument("DoN_Symbol"), dokument("DoN_NumerPelny"), dokument("DoN_DataDok"), dokument("DoN_DataWys"), dokument("DoN_Rodzaj"),
                      dokument("DoN_TypDokumentu"), dokument("DoN_PodmiotID"), dokument("DoN_MagZrdID"), dokument("DoN_KatID"), dokument("DoN_Bufor")})
        Dim elementy As DataRowCollection = Wiersze("SELECT DoE_TwrID, DoE_Ilosc, DoE_CenaT FROM cdn.DokElem WHERE DoE_DoNID = " & dokument("DoN_DoNID") & " ORDER BY DoE_Lp")
        ' The rows are flattened into triples of item ID, quantity and price: DESKA 2 at 10 and
        ' GWOZDZ 1.5 at 8.456.
        Assert.Equal({1D, 2D, 10D, 2D, 1.5D, 8.456D}, elementy.Cast(Of DataRow).SelectMany(Function(w) w.ItemArray).Select(Function(w) CDec(w)))
        ' With default parameters, the order text is stored under attribute ID 99.
        Assert.Equal("ZL-7", Wiersze("SELECT DoA_Wartosc FROM cdn.DokAtr WHERE DoA_DeAId = 99 AND DoA_DoNID = " & dokument("DoN_DoNID"))(0)(0))

        ' After a successful save the status window is disposed, the grid and total are cleared,
        ' the number advances by one and the contractor resets to the first entry.
        Assert.True(Form_Status_Formatka.IsDisposed)
        Assert.Equal(0, forma.DGV_Towary.Rows.Count)
        Assert.Equal(CStr(Numer + 1), forma.TextBox_NrDok.Text)
        Assert.Equal("0,00", forma.Label_Wartosc_Dok.Text)
        Assert.Equal(0, forma.ComboBox_KNT.SelectedIndex)
    End Sub

    <Fact>
    Sub Parametr_bufora_Tak_zapisuje_poza_buforem()
        Dim forma As Form1 = Uruchom("Czy wyciągać dokumenty z bufora <Tak/Nie>", "Tak")
        _Czy_Wersja_Demo = False
        Naglowek(forma)
        Pozycja(forma, "DESKA", 1)
        forma.Button_Zapisz.PerformClick()
        ' The "Tak" setting stores DoN_Bufor as 0 instead of 1.
        Assert.Equal(0, Dokumenty()(0)("DoN_Bufor"))
    End Sub

    <Fact>
    Sub Wersja_demo_odmawia_i_nie_zapisuje()
        Dim forma As Form1 = Uruchom()
        Naglowek(forma)
        Pozycja(forma, "DESKA", 1)
        Assert.Equal("Wersja DEMO nie generuje dokumentów!", Komunikat(Sub() forma.Button_Zapisz.PerformClick()))
        Assert.Equal(0, Dokumenty().Count)
        ' A refused save leaves the entered line in the grid.
        Assert.Equal(1, forma.DGV_Towary.Rows.Count)
    End Sub

    <Fact>
    Sub Bez_naglowka_lub_pozycji_komunikat()
        Dim forma As Form1 = Uruchom()
        _Czy_Wersja_Demo = False
        Naglowek(forma)
        ' An empty document number counts as a missing header, even though a line exists.
        forma.TextBox_NrDok.Text = ""
        Pozycja(forma, "DESKA", 1)
        Assert.Equal("Uzupełnij dane nagłówka!", Komunikat(Sub() forma.Button_Zapisz.PerformClick()))
        forma.TextBox_NrDok.Text = Numer
        forma.DGV_Towary.Rows.Clear()
        ' The line check runs once the header is complete again.
        Assert.Equal("Dodaj przynajmniej jedną pozycję!", Komunikat(Sub() forma.Button_Zapisz.PerformClick()))
        Assert.Equal(0, Dokumenty().Count)
    End Sub

    <Fact>
    Sub Blad_zostawia_okno_statusu_i_nie_zapisuje()
        ' Attribute ID 12345 makes the order-attribute write fail, so the save is rejected.
        Dim forma As Form1 = Uruchom("Numer ID Atrybutu zlecenie", "12345")
        _Czy_Wersja_Demo = False
        Naglowek(forma)
        forma.TextBox_Zlecenie.Text = "ZL-8"
        Pozycja(forma, "DESKA", 1)
        forma.Button_Zapisz.PerformClick()
        Assert.Equal(0, Dokumenty().Count)
        ' The line and the number stay as entered, so the save can be retried.
        Assert.Equal({1, Numer}, {forma.DGV_Towary.Rows.Count, CInt(forma.TextBox_NrDok.Text)})
        Assert.True(Form_Status_Formatka.Visible)
        Assert.Equal(1, Form_Status_Bledow)
        ' The last entry in the status window's list carries the error text, shown in red.
        Dim linia As ListViewItem = Form_Status_Formatka.Controls.OfType(Of ListView).Single.Items.Cast(Of ListViewItem).Last
        Assert.StartsWith("Błąd: ", linia.Text)
        Assert.Equal(Color.Red, linia.ForeColor)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Zamknij()
    End Sub

End Class
