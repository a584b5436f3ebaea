' Builds warehouse documents from a quick-entry form. Header lists and the product list are read
' from database tables. Item rows are gathered in the DGV_Towary grid, and the whole document is
' written through a COM session when it is saved. Choosing or typing a product code fills in name,
' unit, stock and a suggested price, and a code not yet in the table opens a product-creation
' dialog first. Adding, editing and deleting rows each recount quantities per product, colour rows
' against stock and refresh the document value. The _load guard and the list of receipt documents
' must be set in Form1_Load before any product lookup runs.
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Rejestry

Public Class Form1
    ''' <summary>
    ''' Stays True while Form1_Load binds the lists, so the index changes raised during binding do
    ''' not start product lookups; it goes False just before the first real selection.
    ''' </summary>
    Dim _load As Boolean = True
    ''' <summary>
    ''' Set to True before the login attempt and cleared only after the session has saved, so any
    ''' failure on the way leaves it True and keeps the entered rows on screen.
    ''' </summary>
    Dim GenerujDokumenty_BLAD As Boolean = False
    ''' <summary>
    ''' Upper-cased document symbols that count as receipts; for these, prices are rounded to two
    ''' places and rows are never marked red for exceeding stock.
    ''' </summary>
    Dim Lista_dokumentow_przychodowych() As String
    Public Sub New()

        InitializeComponent()

        ' Each call registers a parameter with the default it gets when no stored value exists;
        ' the methods below read these values back by the same captions through Rejestr_Odczytaj.
        MyApp_Par_Dodatkowe.AddNew("Filtr SQL defincji dokumentów", "DDf_Symbol like 'PW'")
        MyApp_Par_Dodatkowe.AddNew("Lista dokumentów przychodowych", "PW;PW1;PW2")
        MyApp_Par_Dodatkowe.AddNew("Domyślny dokument", "RW1")
        MyApp_Par_Dodatkowe.AddNew("Numer ID Atrybutu zlecenie", "99")
        ' Registered as a two-state value; the save reads it back and compares it with "TAK" after
        ' upper-casing, so only "Tak" in any letter case takes effect.
        MyApp_Par_Dodatkowe.AddNew("Czy wyciągać dokumenty z bufora <Tak/Nie>", "Nie", , JK_Bibliotekax_4.JK_Struktury.MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.TwoStateBoolean, {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew("Maksymalna ilość znaków w polu Indeks", "12")

        _Wspolpraca_Z_Optima = True
        _Sprawdzac_Wersje = True
        ' The connection setup receives the form itself, and the next line ends the whole
        ' application when the form's Tag then compares equal to False.
        Module_JK_Tabele.Ustal_Connection(Me, True, "KB;KP", True)
        If Tag = False Then End

    End Sub

    ''' <summary>
    ''' F3 saves the whole document and F2 adds the current entry as a grid row, matching the two
    ''' buttons.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.F3
                Zapisz_Dokument()
            Case Keys.F2
                Zapisz_Pozycje()
        End Select

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        SS_Dolny.Visible = True
        SS_Gorny.Visible = True

        ' Stores a value built from the current time passed twice through JK_Kr under the key
        ' "Parametry2" on every start.
        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True), True), False)
        Me.Text = "Szybkie Dokumenty [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"
        ' CInt throws when the stored parameter is not a whole number, and startup stops at that
        ' point.
        ComboBox_Indeks.MaxLength = CInt(Rejestr_Odczytaj("Maksymalna ilość znaków w polu Indeks").ToString.Trim)
        ' Only the whole string is trimmed, not each item: "PW;PW1;PW2" gives three symbols, but
        ' "PW; PW1" keeps a leading space on the second one. Array.IndexOf then needs an exact,
        ' case-sensitive match with the document combo text.
        Lista_dokumentow_przychodowych = Rejestr_Odczytaj("Lista dokumentów przychodowych").ToString.Trim.ToUpper.Split(CChar(";"))

        DTP_Data.Value = Now

        Wczytaj_Dane()

        ' Forcing -1 while _load is still True, and then 0 after it is cleared, makes sure the
        ' change to 0 is a real change. That change fires SelectedIndexChanged, so
        ' podstaw_wartosci fills in the first product.
        ComboBox_Indeks.SelectedIndex = -1
        _load = False
        ComboBox_Indeks.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Binds every combo to a fresh DataTable from Tabela_Select. It runs once at load and again
    ''' after each successful save. At that later point _load is already False, so selection changes
    ''' raised by rebinding reach podstaw_wartosci.
    ''' </summary>
    Private Sub Wczytaj_Dane()
        Using JK_Wait As New JK_Wait
            JK_Wait.Show(Me)

            ' The stored filter text is used as the WHERE clause for the document definitions, so
            ' only the symbols it matches can be chosen.
            ComboBox_Dokument.DataSource = Tabela_Select("DDf_DDfID, DDf_Symbol", "cdn.DokDefinicje", Rejestr_Odczytaj("Filtr SQL defincji dokumentów").ToString.Trim)
            ComboBox_Dokument.DisplayMember = "DDf_Symbol"
            ComboBox_Dokument.ValueMember = "DDf_DDfID"
            ' Selects the default document by its display text; if that symbol is not in the
            ' filtered list, the combo keeps whatever binding selected.
            ComboBox_Dokument.Text = Rejestr_Odczytaj("Domyślny dokument").ToString.Trim

            ComboBox_KNT.DataSource = Tabela_Select("Knt_KntID, (Knt_Kod + ' - ' + Knt_Nazwa1) as KNT", "cdn.Kontrahenci")
            ComboBox_KNT.DisplayMember = "KNT"
            ComboBox_KNT.ValueMember = "Knt_KntID"

            ComboBox_Magazyn.DataSource = Tabela_Select("Mag_MagId, Mag_Symbol", "cdn.Magazyny")
            ComboBox_Magazyn.DisplayMember = "Mag_Symbol"
            ComboBox_Magazyn.ValueMember = "Mag_MagId"

            ComboBox_Konto.DataSource = Tabela_Select("Kat_KatID, Kat_KodSzczegol", "cdn.Kategorie")
            ComboBox_Konto.DisplayMember = "Kat_KodSzczegol"
            ComboBox_Konto.ValueMember = "Kat_KatID"

            ComboBox_Indeks.DataSource = Tabela_Select("Twr_TwrId, Twr_Kod", "cdn.Towary")
            ComboBox_Indeks.DisplayMember = "Twr_Kod"
            ComboBox_Indeks.ValueMember = "Twr_TwrId"

            ' Autocomplete uses its own copy of the codes, built from the table that was just
            ' bound. Codes added later through podstaw_wartosci rebind the list but do not refresh
            ' this copy.
            ComboBox_Indeks.AutoCompleteSource = AutoCompleteSource.CustomSource
            Dim lst_ As New AutoCompleteStringCollection
            For Each tmp_row As DataRow In CType(ComboBox_Indeks.DataSource, DataTable).Rows
                lst_.Add(tmp_row("Twr_Kod").ToString)
            Next
            ComboBox_Indeks.AutoCompleteCustomSource = lst_

            JK_Wait.Hide()
        End Using

    End Sub

    Private Sub Button_Zapisz_Click(sender As Object, e As EventArgs) Handles Button_Zapisz.Click
        Zapisz_Dokument()
    End Sub

    ''' <summary>
    ''' Needs document symbol, number, contractor and warehouse, plus at least one grid row. The
    ''' reset after the inner block runs only when the save succeeded: rows are discarded and the
    ''' number advances. After an error or a refused login the entered rows stay.
    ''' </summary>
    Private Sub Zapisz_Dokument()

        ' All four header texts must be non-empty and the grid must hold at least one row;
        ' otherwise only a message is shown and nothing is sent to the database.
        If ComboBox_Dokument.Text <> "" And TextBox_NrDok.Text <> "" And ComboBox_KNT.Text <> "" And ComboBox_Magazyn.Text <> "" Then
            If DGV_Towary.Rows.Count > 0 Then

                If _Czy_Wersja_Demo Then
                    JK_Komunikat(_Tlo.Czerwony, _Ikona.Information, , "||Wersja DEMO nie generuje dokumentów!")
                    Exit Sub
                End If

                ' The panel stays disabled through login, save and logout, and it is enabled again
                ' on every path, whether the save succeeds or fails.
                Panel_ALL.Enabled = False

                If DGV_Towary.Rows.Count > 0 Then

                    GenerujDokumenty_BLAD = True
                    ' When this login is refused, the block is skipped with the error flag still
                    ' True, so the entered rows are kept.
                    If JK_CDN_LogowanieAutomatyczne("KB;HA") Then

                        Try

                            JK_OPT_Sesja = JK_OPT_Login.CreateSession
                            Dim JK_Numerator As New OP_KASBOLib.Numerator

                            Form_Status_Dodaj_Opis("Zakładam dokument " & ComboBox_Dokument.Text & "...")
                            ' Single quotes in the symbol are doubled before they go into the
                            ' filter, so a quote in the text cannot break the condition.
                            Dim Def_Dok As CDNHeal.DefinicjaDokumentuClass = JK_OPT_Sesja.CreateObject("CDN.DefinicjeDokumentow").Item("DDf_Symbol='" + ComboBox_Dokument.Text.Trim.Replace("'", "''") + "'")

                            Dim Dok_Mag As CDNHlmn.DokumentHaMag = JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag").addnew
                            ' The dates are handed over as "yyyy-MM-dd" strings, so a picker value
                            ' of 7 March gives "…-03-07" and the time of day is dropped.
                            Dok_Mag.DataDok = Format(DTP_Data.Value, "yyyy-MM-dd")
                            Dok_Mag.DataWys = Format(DTP_Data.Value, "yyyy-MM-dd")
                            ' String concatenation appends three zeros to the class digits, so a
                            ' class value of 12 sets Rodzaj to "12000".
                            Dok_Mag.Rodzaj = CStr(Def_Dok.Klasa) + "000"
                            Dok_Mag.TypDokumentu = Def_Dok.Klasa
                            ' The document's own numerator is taken over and given the definition
                            ' and the typed number. The key filter on TextBox_NrDok allows only
                            ' digits, so CInt fails here only on overflow, and the catch below
                            ' reports that failure.
                            JK_Numerator = CType(Dok_Mag.Numerator, OP_KASBOLib.Numerator)
                            JK_Numerator.DefinicjaDokumentu = CType(Def_Dok, CDNHeal.DefinicjaDokumentu)
                            JK_Numerator.NumerNr = CInt(TextBox_NrDok.Text)

                            ' The selected ids are joined straight into the lookup filters, so the
                            ' contractor, warehouse and category come from the bound combo values,
                            ' not from their display text.
                            Dok_Mag.Podmiot = JK_OPT_Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_KntID = " & ComboBox_KNT.SelectedValue)
                            Dok_Mag.MagazynZrodlowy = JK_OPT_Sesja.CreateObject("CDN.Magazyny").Item("Mag_MagID = " & ComboBox_Magazyn.SelectedValue)
                            ' The category is optional and is set only when the combo shows text.
                            If ComboBox_Konto.Text.Trim <> "" Then Dok_Mag.Kategoria = JK_OPT_Sesja.CreateObject("CDN.Kategorie").Item("Kat_KatID = " & ComboBox_Konto.SelectedValue)

                            ' The order number is stored as a document attribute whose definition
                            ' id comes from the "Numer ID Atrybutu zlecenie" parameter.
                            If TextBox_Zlecenie.Text.Trim <> "" Then

                                Dim DokAtrybutClass As CDNTwrb1.DokAtrybutClass = Dok_Mag.Atrybuty.AddNew
                                Dim Def_Atrybut As CDNTwrb1.DefAtrybutClass = JK_OPT_Sesja.CreateObject("CDN.DefAtrybuty").Item("DeA_DeAId = " & Rejestr_Odczytaj("Numer ID Atrybutu zlecenie").ToString.Trim)
                                DokAtrybutClass.DefAtrybut = Def_Atrybut
                                DokAtrybutClass.Wartosc = TextBox_Zlecenie.Text.Trim

                            End If

                            Dim Poz_ As New CDNHlmn.ElementHaMagClass
                            ' Each grid row becomes one document element, in grid order. Quantity
                            ' and price are read as text with '.' turned into ',', so "2.5" parses
                            ' as 2,5 under a culture that uses a decimal comma.
                            For Each row As DataGridViewRow In DGV_Towary.Rows
                                Poz_ = Dok_Mag.Elementy.AddNew
                                Poz_.Ilosc = CDbl(row.Cells.Item("DGV_Towary_Ilosc").Value.ToString.Replace(".", ","))
                                Poz_.Towar = JK_OPT_Sesja.CreateObject("CDN.Towary").Item("Twr_TwrID=" & CInt(row.Cells.Item("DGV_Towary_id").Value))
                                Poz_.CenaT = CDbl(row.Cells.Item("DGV_Towary_Cena").Value.ToString.Replace(".", ","))
                                Form_Status_Dodaj_Opis("      dodaję pozycję: KOD: " & Poz_.TowarKod & ", Ilość: " & Poz_.Ilosc & ", Cena: " & Poz_.CenaT)
                            Next

                            Form_Status_Dodaj_Opis("Zapisuję dokument " & ComboBox_Dokument.Text & " do bazy...")

                            ' Bufor is changed only when the parameter reads Tak; otherwise the
                            ' document keeps the value it was created with.
                            If Rejestr_Odczytaj("Czy wyciągać dokumenty z bufora <Tak/Nie>").ToString.Trim.ToUpper = "TAK" Then Dok_Mag.Bufor = 0

                            JK_OPT_Sesja.save()
                            ' Reached only when save returns without throwing; this is the single
                            ' place that marks the save as successful.
                            GenerujDokumenty_BLAD = False

                            Form_Status_Dodaj_Opis("Zapisałem dokument RW (" & Dok_Mag.NumerPelny & ") do bazy.")

                        Catch ex As Exception
                            ' Adds the inner exception's message when there is one, since COM
                            ' errors often carry the useful detail there. The "#C" prefix is
                            ' passed to the status window together with the text.
                            If Not IsNothing(ex.InnerException) Then Form_Status_Dodaj_Opis("#CBłąd: " & ex.Message & " " & ex.InnerException.Message) Else Form_Status_Dodaj_Opis("#CBłąd: " & ex.Message)
                        End Try

                        ' Logout runs after every successful login, whether the save worked or
                        ' threw.
                        Wylogowanie()

                        ' The status window closes by itself only when it recorded neither errors
                        ' nor warnings, so any problem stays visible.
                        If Form_Status_Bledow = 0 And Form_Status_Ostrzezen = 0 Then Form_Status_Zamknij_Okno()

                    End If

                End If
                Panel_ALL.Enabled = True
                ' After a successful save the form is reset for the next document: rows are
                ' dropped, lists are reloaded and the number goes up by one, so 17 becomes 18.
                If Not GenerujDokumenty_BLAD Then
                    DGV_Towary.Rows.Clear()
                    Wczytaj_Dane()
                    Try
                        ' If the number can no longer be parsed, the field is emptied rather than
                        ' guessed, and the header check then blocks the next save until a number
                        ' is typed.
                        TextBox_NrDok.Text = CInt(TextBox_NrDok.Text) + 1
                    Catch ex As Exception
                        TextBox_NrDok.Text = ""
                    End Try
                    Label_Wartosc_Dok.Text = "0,00"
                    ComboBox_KNT.SelectedIndex = 0
                    ComboBox_Magazyn.SelectedIndex = 0
                    ComboBox_Konto.SelectedIndex = 0
                    TextBox_Zlecenie.Text = ""
                    ComboBox_Indeks.SelectedIndex = 0
                    NumericUpDown_Ilosc.Value = 0
                    NumericUpDown_Cena.Value = 0
                    NumericUpDown_Wartosc.Value = 0
                    Label_Nazwa_TWR.Text = ""
                    Label_JM.Text = ""
                    Label_IloscAKT.Text = "0,00"
                End If

            Else
                JK_Komunikat(_Tlo.Czerwony, _Ikona.Stop, , "||Dodaj przynajmniej jedną pozycję!")
            End If
        Else
            JK_Komunikat(_Tlo.Czerwony, _Ikona.Stop, , "||Uzupełnij dane nagłówka!")
        End If
        ' Focus returns to the date picker on every path, and a Right-arrow keystroke is sent to
        ' whichever control holds focus.
        DTP_Data.Select()
        DTP_Data.Focus()
        SendKeys.Send("{Right}")

        ' When the status window holds errors or warnings, it is brought forward so the user sees
        ' them.
        If Form_Status_Bledow <> 0 Or Form_Status_Ostrzezen <> 0 Then
            Form_Status_Formatka.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Having a DataError handler stops the grid from showing its default error dialog; bad cell
    ''' values are silently ignored.
    ''' </summary>
    Private Sub DGV_Towary_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV_Towary.DataError
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' With the box checked, Tab skips the add button, because leaving the price or value field
        ' adds the row by itself.
        Button_Dodaj_Pozycje.TabStop = Not CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Both losing focus and a change of selection trigger the lookup, so one edit can run
    ''' podstaw_wartosci twice; the lookup only sets fields, so repeating it does no harm.
    ''' </summary>
    Private Sub ComboBox_Indeks_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Indeks.LostFocus
        If _load Then Exit Sub
        podstaw_wartosci()

    End Sub

    ''' <summary>
    ''' Fills in name, unit, stock and price for the code in ComboBox_Indeks. A code missing from
    ''' the bound table first goes through _DodajTowar; an empty code clears the fields.
    ''' </summary>
    Private Sub podstaw_wartosci()
        If ComboBox_Indeks.Text.Trim <> "" Then
            Dim tmp_dtb_twr As DataTable = CType(ComboBox_Indeks.DataSource, DataTable)
            ' Escapes quotes for the DataTable filter and checks the code against the bound table,
            ' not the database, so the code counts as new only when this session has never loaded
            ' it.
            If tmp_dtb_twr.Select(" Twr_Kod = '" & ComboBox_Indeks.Text.Trim.Replace("'", "''") & "'").Length = 0 Then
                Try
                    Dim _twrid As Integer = _DodajTowar()
                    Dim tmp_str As String = ComboBox_Indeks.Text
                    ' Rebinding replaces the typed text, so the text is saved first and put back
                    ' afterwards. The new id is selected only when _DodajTowar returned a positive
                    ' id; otherwise focus returns to the field for another try.
                    ComboBox_Indeks.DataSource = Tabela_Select("Twr_TwrId, Twr_Kod", "cdn.Towary")
                    ComboBox_Indeks.DisplayMember = "Twr_Kod"
                    ComboBox_Indeks.ValueMember = "Twr_TwrId"
                    ComboBox_Indeks.Text = tmp_str
                    If _twrid > 0 Then ComboBox_Indeks.SelectedValue = _twrid Else ComboBox_Indeks.Focus()
                Catch ex As Exception
                    JK_Komunikat(_Tlo.Czerwony, _Ikona.Stop, , "||Błąd przy ComboBox_Indeks_LostFocus (1): " & ex.Message)
                    Exit Sub
                End Try
            End If

            Try
                ' Name and unit come from the product alone, and stock and price then come from
                ' the stock table for the selected warehouse.
                Dim TMP_DTB As DataTable = Tabela_Select("Twr_TwrID, Twr_Nazwa, Twr_JM", "CDN.Towary", "(CDN.Towary.Twr_Kod = '" & ComboBox_Indeks.Text.Replace("'", "''") & "') ")
                If TMP_DTB.Rows.Count > 0 Then
                    Label_Nazwa_TWR.Text = TMP_DTB.Rows(0)("Twr_Nazwa")
                    Label_JM.Text = TMP_DTB.Rows(0)("Twr_JM")
                    ' Wazona is the stock value divided by the stock quantity, with 1 used in
                    ' place of a zero quantity. For example, a value of 150 over a quantity of 12
                    ' gives 12.5, and a value of 40 over a quantity of 0 gives 40.
                    TMP_DTB = Tabela_Select("Twr_TwrID, TwI_Ilosc, Twr_Nazwa, Twr_JM, TwI_Wartosc / case when TwI_Ilosc = 0 then 1 else TwI_Ilosc end AS Wazona", "CDN.Towary INNER JOIN CDN.TwrIlosci ON CDN.Towary.Twr_TwrId = CDN.TwrIlosci.TwI_TwrId", "(CDN.Towary.Twr_Kod = '" & ComboBox_Indeks.Text.Replace("'", "''") & "') AND (CDN.TwrIlosci.TwI_MagId = " & ComboBox_Magazyn.SelectedValue & ")")
                    If TMP_DTB.Rows.Count > 0 Then
                        Label_IloscAKT.Text = Format(TMP_DTB.Rows(0)("TwI_Ilosc"), "# ### ##0.0000")
                        ' With no stock in this warehouse the weighted price means nothing, so the
                        ' price falls back to price number 1 from the price table, or to 0 when
                        ' the product has none.
                        If JK_Null(TMP_DTB.Rows(0)("TwI_Ilosc"), 0) = 0 Then
                            Dim TMP_DTB_tmp As DataTable = Tabela_Select("TwC_Wartosc", "CDN.TwrCeny", "(TwC_TwCNumer = 1) AND (TwC_TwrID = " & TMP_DTB.Rows(0)("Twr_TwrID") & ")")
                            If TMP_DTB_tmp.Rows.Count > 0 Then
                                ' Receipt documents get the price rounded to two places away from
                                ' zero, so 12.345 becomes 12.35; any other document keeps the full
                                ' value.
                                If Array.IndexOf(Lista_dokumentow_przychodowych, ComboBox_Dokument.Text) > -1 Then
                                    NumericUpDown_Cena.Value = CDec(Math.Round(TMP_DTB_tmp.Rows(0)("TwC_Wartosc"), 2, MidpointRounding.AwayFromZero))
                                Else
                                    NumericUpDown_Cena.Value = CDec(TMP_DTB_tmp.Rows(0)("TwC_Wartosc"))
                                End If
                            Else
                                NumericUpDown_Cena.Value = 0
                            End If
                        Else
                            If Array.IndexOf(Lista_dokumentow_przychodowych, ComboBox_Dokument.Text) > -1 Then
                                NumericUpDown_Cena.Value = CDec(Math.Round(TMP_DTB.Rows(0)("Wazona"), 2, MidpointRounding.AwayFromZero))
                            Else
                                NumericUpDown_Cena.Value = CDec(TMP_DTB.Rows(0)("Wazona"))
                            End If
                        End If
                    Else
                        ' No stock row exists for this warehouse: stock shows zero and the price
                        ' again comes from price number 1, this time looked up by the combo's
                        ' selected id.
                        Label_IloscAKT.Text = "0,00"
                        Dim TMP_DTB_tmp As DataTable = Tabela_Select("TwC_Wartosc", "CDN.TwrCeny", "(TwC_TwCNumer = 1) AND (TwC_TwrID = " & ComboBox_Indeks.SelectedValue & ")")
                        If TMP_DTB_tmp.Rows.Count > 0 Then
                            If Array.IndexOf(Lista_dokumentow_przychodowych, ComboBox_Dokument.Text) > -1 Then
                                NumericUpDown_Cena.Value = CDec(Math.Round(TMP_DTB_tmp.Rows(0)("TwC_Wartosc"), 2, MidpointRounding.AwayFromZero))
                            Else
                                NumericUpDown_Cena.Value = CDec(TMP_DTB_tmp.Rows(0)("TwC_Wartosc"))
                            End If
                        Else
                            NumericUpDown_Cena.Value = 0
                        End If
                    End If
                Else
                    Label_IloscAKT.Text = "0,00"
                    NumericUpDown_Cena.Value = 0
                End If
            Catch ex As Exception
                ' A failed query or a price outside the range of the control ends up here as a
                ' message, and the fields keep whatever they had been given so far.
                JK_Komunikat(_Tlo.Czerwony, _Ikona.Stop, , "||Błąd przy ComboBox_Indeks_LostFocus (2): " & ex.Message)
            End Try
        Else
            Label_IloscAKT.Text = "0,00"
            NumericUpDown_Cena.Value = 0
            Label_Nazwa_TWR.Text = ""
            Label_JM.Text = ""
        End If
    End Sub

    Private Sub NumericUpDown_Ilosc_GotFocus(sender As Object, e As EventArgs) Handles NumericUpDown_Ilosc.GotFocus
        ' Selects from the start over the digits of Value plus four more characters, so that
        ' typing replaces the whole displayed figure, including its decimal places.
        NumericUpDown_Ilosc.Select(0, NumericUpDown_Ilosc.Value.ToString.Length + 4)
    End Sub

    Private Sub NumericUpDown_Ilosc_LostFocus(sender As Object, e As EventArgs) Handles NumericUpDown_Ilosc.LostFocus
        ' Value is recomputed as quantity times price whenever either field loses focus; for
        ' example, 3 × 12.50 gives 37.50.
        NumericUpDown_Wartosc.Value = NumericUpDown_Ilosc.Value * NumericUpDown_Cena.Value
    End Sub

    Private Sub NumericUpDown_Cena_GotFocus(sender As Object, e As EventArgs) Handles NumericUpDown_Cena.GotFocus
        NumericUpDown_Cena.Select(0, NumericUpDown_Cena.Value.ToString.Length + 6)
    End Sub

    Private Sub NumericUpDown_Cena_LostFocus(sender As Object, e As EventArgs) Handles NumericUpDown_Cena.LostFocus
        NumericUpDown_Wartosc.Value = NumericUpDown_Ilosc.Value * NumericUpDown_Cena.Value
        ' Auto-add mode: leaving the price field adds the row at once, provided a code is chosen
        ' and both quantity and price are non-zero.
        If CheckBox1.Checked Then
            If ComboBox_Indeks.Text <> "" And NumericUpDown_Ilosc.Value <> 0 And NumericUpDown_Cena.Value <> 0 Then
                Zapisz_Pozycje()
            End If
        End If
    End Sub

    Private Sub NumericUpDown_Wartosc_GotFocus(sender As Object, e As EventArgs) Handles NumericUpDown_Wartosc.GotFocus
        NumericUpDown_Wartosc.Select(0, NumericUpDown_Wartosc.Value.ToString.Length + 3)

    End Sub

    ''' <summary>
    ''' Leaving the value field does not recompute anything, so a value typed here is kept as it is
    ''' and can differ from quantity times price.
    ''' </summary>
    Private Sub NumericUpDown_Wartosc_LostFocus(sender As Object, e As EventArgs) Handles NumericUpDown_Wartosc.LostFocus
        If CheckBox1.Checked Then
            If ComboBox_Indeks.Text <> "" And NumericUpDown_Ilosc.Value <> 0 And NumericUpDown_Cena.Value <> 0 Then
                Zapisz_Pozycje()
            End If
        End If

    End Sub

    Private Sub NumericUpDown_Wartosc_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Wartosc.ValueChanged
        ' Runs oo on every change, including the resets to zero done after a row is added or a
        ' document is saved.
        oo()
    End Sub

    Private Sub Button_Dodaj_Pozycje_Click(sender As Object, e As EventArgs) Handles Button_Dodaj_Pozycje.Click
        Zapisz_Pozycje()
    End Sub

    ''' <summary>
    ''' Adds the current entry as a row when it is valid, then renumbers all rows, sums their values
    ''' and colours them against stock. Callers run it from F2, the add button and auto-add mode; an
    ''' invalid entry only refreshes the colours and the total.
    ''' </summary>
    Private Sub Zapisz_Pozycje()

        Dim lst_Twr As New ArrayList
        Dim lst_Ilosc As New ArrayList

        ' Zero quantity or zero price blocks the add, but negative values are accepted.
        If ComboBox_Indeks.Text <> "" And NumericUpDown_Ilosc.Value <> 0 And NumericUpDown_Cena.Value <> 0 Then
            Dim index As Integer = DGV_Towary.Rows.Add(1)
            DGV_Towary.Rows.Item(index).Cells.Item("DGV_Towary_id").Value = ComboBox_Indeks.SelectedValue
            DGV_Towary.Rows.Item(index).Cells.Item("DGV_Towary_Kod").Value = ComboBox_Indeks.Text
            DGV_Towary.Rows.Item(index).Cells.Item("DGV_Towary_Nazwa").Value = Label_Nazwa_TWR.Text
            DGV_Towary.Rows.Item(index).Cells.Item("DGV_Towary_JMsurowca").Value = Label_JM.Text
            DGV_Towary.Rows.Item(index).Cells.Item("DGV_Towary_Ilosc").Value = NumericUpDown_Ilosc.Value
            DGV_Towary.Rows.Item(index).Cells.Item("DGV_Towary_Cena").Value = NumericUpDown_Cena.Value
            DGV_Towary.Rows.Item(index).Cells.Item("DGV_Towary_Wartosc").Value = NumericUpDown_Wartosc.Value
            ' The stock label is shown formatted with spaces and a decimal comma, so "1 234,5000"
            ' is turned back into 1234.5 before it is stored in the row.
            DGV_Towary.Rows.Item(index).Cells.Item("DGV_Towary_IloscRW").Value = CDbl(Label_IloscAKT.Text.Replace(" ", "").Replace(".", ","))


            ' Builds two parallel lists: lst_Twr holds each product id once, and lst_Ilosc holds
            ' {summed quantity, stock} at the same index. Stock comes from the first row of each
            ' product; the quantity adds up over all of its rows.
            For Each tmp_Row As DataGridViewRow In DGV_Towary.Rows
                tmp_Row.Cells.Item("Column1").Value = tmp_Row.Index + 1

                Dim i As Integer = lst_Twr.IndexOf(tmp_Row.Cells.Item("DGV_Towary_id").Value)
                If i = -1 Then
                    i = lst_Twr.Add(tmp_Row.Cells.Item("DGV_Towary_id").Value)
                    lst_Ilosc.Add(New Double() {0, CDbl(tmp_Row.Cells.Item("DGV_Towary_IloscRW").Value.ToString.Replace(" ", "").Replace(".", ","))})
                End If
                ' The array is changed in place through late binding, so rows 5 and 2 of the same
                ' product leave a sum of 7 in its entry.
                lst_Ilosc.Item(i)(0) += tmp_Row.Cells.Item("DGV_Towary_Ilosc").Value

            Next

            ' Clearing the inputs after an add leaves the form ready for the next product, and
            ' focus returns to the code field at the end of the method.
            ComboBox_Indeks.Text = ""
            NumericUpDown_Ilosc.Value = 0
            NumericUpDown_Cena.Value = 0
            NumericUpDown_Wartosc.Value = 0
            Label_Nazwa_TWR.Text = ""
            Label_JM.Text = ""
            Label_IloscAKT.Text = "0,00"
        End If

        ' When no row was added, both lists stay empty, so every lookup gives -1 and every row is
        ' painted black.
        Dim tmp_suma As Double = 0
        For Each tmp_row As DataGridViewRow In DGV_Towary.Rows
            tmp_suma += CDbl(tmp_row.Cells.Item("DGV_Towary_Wartosc").Value.ToString.Replace(" ", "").Replace(".", ","))

            Dim tmp As Integer = lst_Twr.IndexOf(tmp_row.Cells.Item("DGV_Towary_id").Value)

            If tmp > -1 Then
                ' A summed quantity above stock turns all of that product's rows red on issue
                ' documents. On receipt documents such rows keep whatever colour they already had.
                If lst_Ilosc.Item(tmp)(0) > lst_Ilosc.Item(tmp)(1) Then
                    If Array.IndexOf(Lista_dokumentow_przychodowych, ComboBox_Dokument.Text) = -1 Then
                        For Each row_cell As DataGridViewCell In tmp_row.Cells
                            row_cell.Style.ForeColor = Color.Red
                            row_cell.Style.SelectionForeColor = Color.Red
                        Next
                    End If
                Else
                    For Each row_cell As DataGridViewCell In tmp_row.Cells
                        row_cell.Style.ForeColor = Color.Black
                        row_cell.Style.SelectionForeColor = Color.Black
                    Next
                End If
            Else
                For Each row_cell As DataGridViewCell In tmp_row.Cells
                    row_cell.Style.ForeColor = Color.Black
                    row_cell.Style.SelectionForeColor = Color.Black
                Next
            End If

        Next

        ' The space in the format string is a literal character, and the decimal mark follows the
        ' current culture.
        Label_Wartosc_Dok.Text = Format(tmp_suma, "# ### ##0.00")
        ComboBox_Indeks.Focus()

    End Sub

    Private Sub TextBox_NrDok_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_NrDok.KeyPress
        ' Lets through only Backspace and the digits 0 to 9, because Keys.D0 to Keys.D9 share
        ' their codes with those characters.
        If Asc(e.KeyChar) <> Keys.Back Then
            If Asc(e.KeyChar) < Keys.D0 Or Asc(e.KeyChar) > Keys.D9 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows Form3 to define a new product with the typed code and the current price, then creates
    ''' it through its own COM session. The new product id is returned, or -1 when the dialog is
    ''' cancelled, login fails or saving throws.
    ''' </summary>
    Private Function _DodajTowar() As Integer

        Dim _TWRID As Integer = -1
        Dim GRUPAID As Integer = 1

        Dim Form3 As New Form3

        Form3.TextBox_Nazwa.Text = ""
        Form3.TextBox_Kod.Text = ComboBox_Indeks.Text
        Form3.TextBox_EAN.Text = ""
        Form3.TextBox_NrKatalogowy.Text = ""
        Form3.GrupaID = 0
        Form3.Text = ""
        Form3.Cena_Pierwotna = NumericUpDown_Cena.Value
        Form3.CheckBox_FormatCalkowity.Checked = False
        Form3.CheckBox_MPP.Checked = False
        Form3.Stawka_VAT = 23
        Form3.TextBox_KodUDostawcy.Text = ""

        ' The unit list comes from groups of type 32, upper-cased and given " (1/1)"; "SZT (1/1)"
        ' is chosen when present, otherwise the first entry is used.
        Dim DTB_GRUPA As DataTable = Tabela_Select("{ fn UCASE(Gru_Nazwa) } + ' (1/1)' as JM", "CDN.Grupy", "Gru_Typ = 32", "Gru_Nazwa")
        For Each tmp_row As DataRow In DTB_GRUPA.Rows
            Form3.ComboBox_JM.Items.Add(tmp_row("JM"))
        Next
        Form3.ComboBox_JM.Text = "SZT (1/1)"
        If Form3.ComboBox_JM.SelectedIndex = -1 Then Form3.ComboBox_JM.SelectedIndex = 0

        Form3.ComboBox_JM.Enabled = True

        If Form3.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' This session uses its own login and is logged out again below even when this login
            ' was refused.
            If JK_CDN_LogowanieAutomatyczne("KB;KH") Then
                JK_OPT_Sesja = JK_OPT_Login.CreateSession
                Try

                    Dim Kod_ As String = Form3.TextBox_Kod.Text.Trim
                    ' An empty code is replaced by "_" plus the current tick count, so the product
                    ' still gets a code that is very unlikely to repeat.
                    Kod_ = IIf(Kod_.Trim = "", "_" & Now.Ticks.ToString, Kod_)
                    Form_Status_Dodaj_Opis("Dodaję towar: " & Kod_)

                    Dim Towary As CDNTwrb1.Towary = JK_OPT_Sesja.CreateObject("CDN.Towary")
                    Dim Towar As CDNTwrb1.Towar = Towary.AddNew
                    Towar.Kod = Kod_
                    Towar.EdycjaOpisu = 1
                    Towar.EdycjaNazwy = 1
                    Towar.JMCalkowite = IIf(Form3.CheckBox_FormatCalkowity.Checked, 1, 0)
                    Towar.SplitPay = IIf(Form3.CheckBox_MPP.Checked, 1, 0)
                    If Form3.TextBox_Kod.Text.Trim <> "" Then Towar.Kod = Form3.TextBox_Kod.Text.Trim
                    Towar.KodDostawcy = Form3.TextBox_KodUDostawcy.Text.Trim
                    Towar.DostawcaID = CInt(Form3.ComboBox_KNT.SelectedValue)
                    Towar.EAN = Form3.TextBox_EAN.Text.Trim
                    Towar.NumerKat = Form3.TextBox_NrKatalogowy.Text.Trim
                    GRUPAID = Form3.GrupaID
                    If Form3.TextBox_EAN.Text.Trim <> "" Then Towar.EAN = Form3.TextBox_EAN.Text.Trim
                    ' Order of precedence for the code: the code typed in the dialog, then the
                    ' EAN, then the generated code from above.
                    If If(Towar.Kod, "").Trim = "" And If(Towar.EAN, "").Trim <> "" Then Towar.Kod = Towar.EAN
                    If Towar.Kod.Trim = "" Then Towar.Kod = Kod_
                    Towar.Produkt = 0
                    Towar.Typ = 1
                    Towar.Nazwa = Form3.TextBox_Nazwa.Text.Trim
                    Towar.Opis = ""
                    Towar.TwGGIDNumer = GRUPAID

                    ' The VAT text picks the rate and flag: "ZW" gives rate 0 with flag 1, "NP"
                    ' gives rate 0 with flag 4, and a number such as "8" gives rate 8 with flag 2.
                    ' Sales and purchase use the same values.
                    If Form3.ComboBox_StawkaVAT.Text = "ZW" Then
                        Towar.Stawka = 0
                        Towar.StawkaZak = 0
                        Towar.Flaga = 1
                        Towar.FlagaZak = 1
                    ElseIf Form3.ComboBox_StawkaVAT.Text = "NP" Then
                        Towar.Stawka = 0
                        Towar.StawkaZak = 0
                        Towar.Flaga = 4
                        Towar.FlagaZak = 4
                    Else
                        Towar.Stawka = CDbl(Form3.ComboBox_StawkaVAT.Text)
                        Towar.StawkaZak = CDbl(Form3.ComboBox_StawkaVAT.Text)
                        Towar.Flaga = 2
                        Towar.FlagaZak = 2
                    End If

                    ' Keeps only the text before the first space, so "SZT (1/1)" stores the unit
                    ' "SZT".
                    Towar.JM = Form3.ComboBox_JM.Text.Trim.Split(" ")(0)
                    JK_OPT_Sesja.Save()
                    ' The id is read after the save, so it is the one the database assigned; when
                    ' the save fails, -1 is still returned.
                    _TWRID = Towar.ID

                Catch ex As Exception
                    Form_Status_Dodaj_Opis("#CBłąd dodawania towaru! " & vbCrLf & ex.Message)
                End Try
            End If
            Wylogowanie()

            ' The status window stays open only when an error was logged, so a failed creation can
            ' still be read.
            If Not Form_Status_Status_Blad Then Form_Status_Zamknij_Okno()
        End If
        Return _TWRID
    End Function

    Private Sub ComboBox_Indeks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Indeks.SelectedIndexChanged
        If _load Then Exit Sub
        podstaw_wartosci()
    End Sub

    Private Sub Button_Edytuj_Click(sender As Object, e As EventArgs) Handles Button_Edytuj.Click

        Dim Form4 As New Form4
        ' Works on the first selected row and copies its values into Form4; only quantity, price
        ' and value are written back, and only when OK is pressed.
        Form4.TextBox_Kod.Text = DGV_Towary.SelectedRows(0).Cells.Item("DGV_Towary_Kod").Value
        Form4.TextBox_Nazwa.Text = DGV_Towary.SelectedRows(0).Cells.Item("DGV_Towary_Nazwa").Value
        Form4.NumericUpDown_Ilosc.Value = DGV_Towary.SelectedRows(0).Cells.Item("DGV_Towary_Ilosc").Value
        Form4.NumericUpDown_Cena.Value = DGV_Towary.SelectedRows(0).Cells.Item("DGV_Towary_Cena").Value
        Form4.NumericUpDown_Wartosc.Value = DGV_Towary.SelectedRows(0).Cells.Item("DGV_Towary_Wartosc").Value

        If Form4.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            DGV_Towary.SelectedRows(0).Cells.Item("DGV_Towary_Ilosc").Value = Form4.NumericUpDown_Ilosc.Value
            DGV_Towary.SelectedRows(0).Cells.Item("DGV_Towary_Cena").Value = Form4.NumericUpDown_Cena.Value
            DGV_Towary.SelectedRows(0).Cells.Item("DGV_Towary_Wartosc").Value = Form4.NumericUpDown_Wartosc.Value
        End If

        ' Totals and colours are rebuilt from scratch even after Cancel, using the same rules as
        ' when a row is added.
        Dim tmp_suma As Double = 0
        Dim lst_Twr As New ArrayList
        Dim lst_Ilosc As New ArrayList

        ' All rows of one product add up first, as in add and delete, so for rows of 3 and 4
        ' against stock 5 both turn red.
        For Each tmp_row As DataGridViewRow In DGV_Towary.Rows
            Dim i As Integer = lst_Twr.IndexOf(tmp_row.Cells.Item("DGV_Towary_id").Value)
            If i = -1 Then
                i = lst_Twr.Add(tmp_row.Cells.Item("DGV_Towary_id").Value)
                lst_Ilosc.Add(New Double() {0, CDbl(tmp_row.Cells.Item("DGV_Towary_IloscRW").Value.ToString.Replace(" ", "").Replace(".", ","))})
            End If
            lst_Ilosc.Item(i)(0) += tmp_row.Cells.Item("DGV_Towary_Ilosc").Value
        Next

        For Each tmp_row As DataGridViewRow In DGV_Towary.Rows

            ' Row numbers are not touched here, because editing does not change row order.
            tmp_suma += CDbl(tmp_row.Cells.Item("DGV_Towary_Wartosc").Value.ToString.Replace(" ", "").Replace(".", ","))
            Dim tmp As Integer = lst_Twr.IndexOf(tmp_row.Cells.Item("DGV_Towary_id").Value)

            If tmp > -1 Then
                If lst_Ilosc.Item(tmp)(0) > lst_Ilosc.Item(tmp)(1) Then
                    If Array.IndexOf(Lista_dokumentow_przychodowych, ComboBox_Dokument.Text) = -1 Then
                        For Each row_cell As DataGridViewCell In tmp_row.Cells
                            row_cell.Style.ForeColor = Color.Red
                            row_cell.Style.SelectionForeColor = Color.Red
                        Next
                    End If
                Else
                    For Each row_cell As DataGridViewCell In tmp_row.Cells
                        row_cell.Style.ForeColor = Color.Black
                        row_cell.Style.SelectionForeColor = Color.Black
                    Next
                End If
            Else
                For Each row_cell As DataGridViewCell In tmp_row.Cells
                    row_cell.Style.ForeColor = Color.Black
                    row_cell.Style.SelectionForeColor = Color.Black
                Next
            End If

        Next

        Label_Wartosc_Dok.Text = Format(tmp_suma, "# ### ##0.00")

    End Sub

    ''' <summary>
    ''' Removes the row holding the first selected cell, then renumbers the remaining rows from 1
    ''' and recalculates totals and colours as when a row is added.
    ''' </summary>
    Private Sub Button_Kosz_Click(sender As Object, e As EventArgs) Handles Button_Kosz.Click

        If DGV_Towary.SelectedCells.Count > 0 Then
            DGV_Towary.Rows.RemoveAt(DGV_Towary.SelectedCells.Item(0).RowIndex)
        End If

        ' Rebuilding the per-product sums after the removal means a product's rows can turn black
        ' again once the deleted quantity no longer exceeds stock.
        Dim lst_Twr As New ArrayList
        Dim lst_Ilosc As New ArrayList
        For Each tmp_Row As DataGridViewRow In DGV_Towary.Rows
            tmp_Row.Cells.Item("Column1").Value = tmp_Row.Index + 1

            Dim i As Integer = lst_Twr.IndexOf(tmp_Row.Cells.Item("DGV_Towary_id").Value)
            If i = -1 Then
                i = lst_Twr.Add(tmp_Row.Cells.Item("DGV_Towary_id").Value)
                lst_Ilosc.Add(New Double() {0, CDbl(tmp_Row.Cells.Item("DGV_Towary_IloscRW").Value.ToString.Replace(" ", "").Replace(".", ","))})
            End If
            lst_Ilosc.Item(i)(0) += tmp_Row.Cells.Item("DGV_Towary_Ilosc").Value
        Next

        Dim tmp_suma As Double = 0
        For Each tmp_row As DataGridViewRow In DGV_Towary.Rows
            tmp_suma += CDbl(tmp_row.Cells.Item("DGV_Towary_Wartosc").Value.ToString.Replace(" ", "").Replace(".", ","))

            Dim tmp As Integer = lst_Twr.IndexOf(tmp_row.Cells.Item("DGV_Towary_id").Value)

            If tmp > -1 Then
                If lst_Ilosc.Item(tmp)(0) > lst_Ilosc.Item(tmp)(1) Then
                    If Array.IndexOf(Lista_dokumentow_przychodowych, ComboBox_Dokument.Text) = -1 Then
                        For Each row_cell As DataGridViewCell In tmp_row.Cells
                            row_cell.Style.ForeColor = Color.Red
                            row_cell.Style.SelectionForeColor = Color.Red
                        Next
                    End If
                Else
                    For Each row_cell As DataGridViewCell In tmp_row.Cells
                        row_cell.Style.ForeColor = Color.Black
                        row_cell.Style.SelectionForeColor = Color.Black
                    Next
                End If
            Else
                For Each row_cell As DataGridViewCell In tmp_row.Cells
                    row_cell.Style.ForeColor = Color.Black
                    row_cell.Style.SelectionForeColor = Color.Black
                Next
            End If

        Next

        Label_Wartosc_Dok.Text = Format(tmp_suma, "# ### ##0.00")

    End Sub

    Private Sub DGV_Towary_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Towary.CellContentClick
    End Sub

    ''' <summary>
    ''' Delete and edit are available only while some cell is selected.
    ''' </summary>
    Private Sub DGV_Towary_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Towary.SelectionChanged
        If DGV_Towary.SelectedCells.Count > 0 Then
            Button_Kosz.Enabled = True
            Button_Edytuj.Enabled = True
        Else
            Button_Kosz.Enabled = False
            Button_Edytuj.Enabled = False
        End If
    End Sub

    Private Sub NumericUpDown_Ilosc_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Ilosc.ValueChanged
    End Sub

    Private Sub NumericUpDown_Cena_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Cena.ValueChanged
    End Sub

    Private Sub ComboBox_Indeks_Validated(sender As Object, e As EventArgs) Handles ComboBox_Indeks.Validated

    End Sub
End Class
