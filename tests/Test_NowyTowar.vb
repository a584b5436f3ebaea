''' <summary>
''' Tests the new-product dialog Form3 as it is reached from Form1. Each test starts Form1 and types
''' a code that is not in the list, so that leaving the field opens Form3. Its steps and checks run
''' inside the answer that Pomoc's Odpowiedz gives while Form3 is modal. Checks after the dialog
''' read the database directly through Wiersze, so they see only what Button_Zapisz committed. Rows
''' a test adds or hides are put back in Finally blocks. Dispose closes the windows and re-raises
''' any failure from inside a dialog answer.
''' </summary>
Public Class Test_NowyTowar
    Implements IDisposable

    ''' <summary>
    ''' The code is "T" followed by the clock's ticks modulo one billion, so it has at most ten
    ''' characters; ticks ending in 000123456 give "T123456".
    ''' </summary>
    Private Shared Function Kod_Nowy() As String
        Return "T" & (DateTime.Now.Ticks Mod 1000000000)
    End Function

    ''' <summary>Types a code that is not in the list and leaves the field: Form1 opens Form3, which akcja answers.</summary>
    Private Shared Sub Nowy_Kod(forma As Form1, kod As String, akcja As Action(Of Form3))
        ' The answer is registered before the focus change, because Form3 opens modally during
        ' that change and only the timer running in its modal loop can act on it.
        Odpowiedz("Form3", Sub(okno)
                               Try
                                   akcja(okno)
                               Catch
                                   ' Closing clears the code, so the dialog does not open again when Form1 closes.
                                   CType(okno, Form3).Button_Zamknij.PerformClick()
                                   Throw
                               End Try
                           End Sub)
        ' Focus goes to the code list, the code is typed, and focus moves to the quantity, because
        ' leaving the code field is what opens Form3. Since Form3 is modal, this call waits until
        ' akcja has closed it, so callers can check Form1 and the database right after it.
        forma.ComboBox_Indeks.Focus()
        forma.ComboBox_Indeks.Text = kod
        forma.NumericUpDown_Ilosc.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The ItemArray checks count on this column order: 0 is the ID, 1 the name, 2 the unit, and so
    ''' on up to 12, SplitPay.
    ''' </summary>
    Private Shared Function Towary(kod As String) As DataRowCollection
        Return Wiersze("SELECT Twr_TwrId, Twr_Nazwa, Twr_JM, Twr_NumerKat, Twr_KodDostawcy, Twr_DostawcaID, Twr_TwGGIDNumer, Twr_Stawka, Twr_StawkaZak, Twr_Flaga, Twr_FlagaZak, Twr_JMCalkowite, Twr_SplitPay FROM cdn.Towary WHERE Twr_Kod = '" & kod & "'")
    End Function

    <Fact>
    Sub Otwarcie_z_kodem_listami_i_drzewem_Zamknij_czysci_kod()
        Dim forma As Form1 = Uruchom()
        Dim kod As String = Kod_Nowy()
        ' Subgroups whose names sort before their parent's: [BELKI] under [DREWNO], [BALE] and [BRUSY] under [BELKI].
        Wiersze("INSERT INTO cdn.TwrGrupy VALUES (-16, 5, -16, 2, 'BELKI', 'Belki'), (-16, 6, -16, 5, 'BALE', 'Bale'), (-16, 7, -16, 5, 'BRUSY', 'Brusy')")
        ' The added groups are numbered 5 to 7, so the delete in Finally, which removes every
        ' group above 4, clears them whether the checks pass or not.
        Try
            Nowy_Kod(forma, kod, Sub(okno)
                                     Assert.Equal(kod, okno.TextBox_Kod.Text)
                                     ' The expected texts use a decimal comma, so these checks
                                     ' assume a culture whose decimal separator is a comma.
                                     Assert.Equal({"23,00", "8,00", "5,00", "0,00"}, Teksty(okno.ComboBox_StawkaVAT))
                                     Assert.Equal("23,00", okno.ComboBox_StawkaVAT.Text)
                                     Assert.Equal({"KG (1/1)", "L (1/1)", "SZT (1/1)"}, Teksty(okno.ComboBox_JM))
                                     Assert.Equal("SZT (1/1)", okno.ComboBox_JM.Text)
                                     Assert.Equal({"[CHEMSTAL] Hurtownia Chemstal", "[DREWBUD] Drewbud Sp. z o.o."}, Teksty(okno.ComboBox_KNT))
                                     ' The tree must have one root, with groups nested under their
                                     ' parents and sorted by code within each level.
                                     Dim glowna As TreeNode = okno.TreeView_Grupy.Nodes.Cast(Of TreeNode).Single
                                     Assert.Equal("Grupa Główna", glowna.Text)
                                     Assert.Equal({"[CHEMIA] Chemia budowlana", "[DREWNO] Drewno"}, glowna.Nodes.Cast(Of TreeNode).Select(Function(w) w.Text))
                                     Assert.Equal("[KLEJE] Kleje", glowna.Nodes(0).Nodes.Cast(Of TreeNode).Single.Text)
                                     Assert.Equal({"[BELKI] Belki", "[TARCICA] Tarcica"}, glowna.Nodes(1).Nodes.Cast(Of TreeNode).Select(Function(w) w.Text))
                                     ' BALE and BRUSY must hang under BELKI even though both codes
                                     ' sort before it, so the tree cannot assume that a parent
                                     ' comes before its children in code order.
                                     Assert.Equal({"[BALE] Bale", "[BRUSY] Brusy"}, glowna.Nodes(1).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(w) w.Text))
                                     CType(okno, Form3).Button_Zamknij.PerformClick()
                                 End Sub)
        Finally
            Wiersze("DELETE FROM cdn.TwrGrupy WHERE TwG_GIDNumer > 4")
        End Try
        ' Closing with Button_Zamknij must empty Form1's code box and save no product.
        Assert.Equal("", forma.ComboBox_Indeks.Text)
        Assert.Equal(0, Towary(kod).Count)
    End Sub

    <Fact>
    Sub EAN_cyfra_kontrolna_nastepny_po_bazowym_i_bazowy_w_pustym_zakresie()
        Dim forma As Form1 = Uruchom()
        Nowy_Kod(forma, Kod_Nowy(), Sub(okno)
                                        ' The check digit weights the twelve digits 1,3,1,3 and so
                                        ' on. For 200000000002 the sum is 2·1 + 2·3 = 8, and (10 −
                                        ' 8) mod 10 gives 2.
                                        Assert.Equal("2000000000022", okno.JK_Generuj_EAN("200000000002"))
                                        Assert.Equal("5901234123457", okno.JK_Generuj_EAN("590123412345"))
                                        ' Prefixing "x" hides every EAN starting with 2 except
                                        ' 2000000000008 from a LIKE '2%' search, leaving the base
                                        ' as the highest code in the range.
                                        Wiersze("UPDATE cdn.TwrEan SET TwE_EAN = 'x' || TwE_EAN WHERE TwE_EAN LIKE '2%' AND TwE_EAN <> '2000000000008'")
                                        Try
                                            okno.Button_GenerujEAN.PerformClick()
                                            ' The next code after 200000000000 is 200000000001.
                                            ' Its sum is 2 + 1·3 = 5, so the check digit is 5.
                                            Assert.Equal("2000000000015", okno.TextBox_EAN.Text)
                                            ' Hiding the base as well empties the range, so
                                            ' generating must fall back to the base 200000000000,
                                            ' with sum 2 and check digit 8.
                                            Wiersze("UPDATE cdn.TwrEan SET TwE_EAN = 'x' || TwE_EAN WHERE TwE_EAN = '2000000000008'")
                                            okno.Button_GenerujEAN.PerformClick()
                                        Finally
                                            ' substr from position 2 drops the "x", restoring
                                            ' every hidden EAN.
                                            Wiersze("UPDATE cdn.TwrEan SET TwE_EAN = substr(TwE_EAN, 2) WHERE TwE_EAN LIKE 'x%'")
                                        End Try
                                        ' This check comes after Finally, so the EANs are back
                                        ' even if it fails.
                                        Assert.Equal("2000000000008", okno.TextBox_EAN.Text)
                                        CType(okno, Form3).Button_Zamknij.PerformClick()
                                    End Sub)
    End Sub

    <Fact>
    Sub Cena_przeliczana_przez_jednostke_lub_pierwotna()
        Dim forma As Form1 = Uruchom()
        ' The price entered on Form1 is carried into Form3, as the first check inside the dialog
        ' shows.
        forma.NumericUpDown_Cena.Value = 10.5D
        Nowy_Kod(forma, Kod_Nowy(), Sub(okno)
                                        Assert.Equal(10.5D, okno.NumericUpDown_Cena.Value)
                                        okno.ComboBox_JM.Items.Add("OPAK (6/1)")
                                        ' Conversion is switched on before the unit changes. With
                                        ' 6 base units per package, 10.5 × 6 = 63.
                                        okno.CheckBox_PrzeliczCene.Checked = True
                                        okno.ComboBox_JM.Text = "OPAK (6/1)"
                                        Assert.Equal(63D, okno.NumericUpDown_Cena.Value)
                                        ' Unchecking restores the price as it was originally
                                        ' entered.
                                        okno.CheckBox_PrzeliczCene.Checked = False
                                        Assert.Equal(10.5D, okno.NumericUpDown_Cena.Value)
                                        CType(okno, Form3).Button_Zamknij.PerformClick()
                                    End Sub)
    End Sub

    <Fact>
    Sub Dostawcy_filtrowani_po_nazwie_i_NIP()
        Dim forma As Form1 = Uruchom()
        Nowy_Kod(forma, Kod_Nowy(), Sub(okno)
                                        ' The lowercase "chem" finds "Chemstal", so the filter
                                        ' ignores case. The list is read while it is dropped down.
                                        okno.ComboBox_KNT.Text = "chem"
                                        okno.ComboBox_KNT.DroppedDown = True
                                        Assert.Equal({"[CHEMSTAL] Hurtownia Chemstal"}, Teksty(okno.ComboBox_KNT))
                                        okno.ComboBox_KNT.DroppedDown = False
                                        ' "526104" is not in DREWBUD's shown text, yet it selects
                                        ' DREWBUD, so the filter also matches a field that is not
                                        ' displayed.
                                        okno.ComboBox_KNT.Text = "526104"
                                        okno.ComboBox_KNT.DroppedDown = True
                                        Assert.Equal({"[DREWBUD] Drewbud Sp. z o.o."}, Teksty(okno.ComboBox_KNT))
                                        okno.ComboBox_KNT.DroppedDown = False
                                        CType(okno, Form3).Button_Zamknij.PerformClick()
                                    End Sub)
    End Sub

    <Fact>
    Sub Kontrole_przed_zapisem_z_komunikatem()
        Dim forma As Form1 = Uruchom()
        Dim kod As String = Kod_Nowy()
        Nowy_Kod(forma, kod, Sub(okno)
                                 ' Each step fixes the previous fault before saving again, so each
                                 ' message also shows that every earlier check passed. The order
                                 ' is code, name, unit, VAT, duplicate code, duplicate EAN.
                                 Dim zapisz As Action = Sub() okno.Button_Zapisz.PerformClick()
                                 okno.TextBox_Kod.Text = ""
                                 Assert.Equal("Kod towaru nie może być pusty!", Komunikat(zapisz))
                                 okno.TextBox_Kod.Text = kod
                                 Assert.Equal("Nazwa towaru nie może być pusta!", Komunikat(zapisz))
                                 okno.TextBox_Nazwa.Text = "Listwa"
                                 okno.ComboBox_JM.SelectedIndex = -1
                                 Assert.Equal("Jednostka miary nie może być pusta!", Komunikat(zapisz))
                                 okno.ComboBox_JM.SelectedIndex = 0
                                 okno.ComboBox_StawkaVAT.SelectedIndex = -1
                                 Assert.Equal("Stawka VAT nie może być pusta!", Komunikat(zapisz))
                                 okno.ComboBox_StawkaVAT.SelectedIndex = 0
                                 okno.TextBox_Kod.Text = "DESKA"
                                 Assert.Equal("Kod towaru: DESKA już istnieje, użyj innego!", Komunikat(zapisz))
                                 okno.TextBox_Kod.Text = kod
                                 okno.TextBox_EAN.Text = "2000000000008"
                                 ' The message names the code being saved, not the product that
                                 ' already owns the EAN.
                                 Assert.Equal("EAN: 2000000000008 towaru: " & kod & " już istnieje, użyj innego!", Komunikat(zapisz))
                                 okno.Button_Zamknij.PerformClick()
                             End Sub)
        ' None of the refused saves may have written a product.
        Assert.Equal(0, Towary(kod).Count)
    End Sub

    <Fact>
    Sub Zapis_towaru_wybiera_go_a_nastepny_EAN_o_jeden_wyzszy()
        Dim forma As Form1 = Uruchom()
        Dim kod As String = Kod_Nowy()
        Dim ean As String = Nothing
        Nowy_Kod(forma, kod, Sub(okno)
                                 okno.TextBox_Nazwa.Text = "Listwa dębowa"
                                 okno.Button_GenerujEAN.PerformClick()
                                 ean = okno.TextBox_EAN.Text
                                 okno.TextBox_NrKatalogowy.Text = "K-12"
                                 okno.TextBox_KodUDostawcy.Text = "D-34"
                                 okno.ComboBox_JM.Text = "KG (1/1)"
                                 okno.ComboBox_StawkaVAT.Text = "8,00"
                                 ' Index 0 is the first supplier in the list, which the test
                                 ' expects to be stored as DostawcaID 2.
                                 okno.ComboBox_KNT.SelectedIndex = 0
                                 ' Group nodes are keyed by their group number, so "4" is stored
                                 ' in Twr_TwGGIDNumer.
                                 okno.TreeView_Grupy.SelectedNode = okno.TreeView_Grupy.Nodes.Find("4", True).Single
                                 okno.CheckBox_FormatCalkowity.Checked = True
                                 okno.CheckBox_MPP.Checked = True
                                 okno.Button_Zapisz.PerformClick()
                             End Sub)
        Dim towar As DataRow = Towary(kod).Cast(Of DataRow).Single
        ' Skip(1) drops the ID. The unit is stored without "(1/1)", "8,00" becomes 8 for both the
        ' sale and purchase rates, and the two checked boxes give JMCalkowite 1 and SplitPay 1.
        Assert.Equal({"Listwa dębowa", "KG", "K-12", "D-34", 2, 4, 8D, 8D, 2, 2, 1, 1}, towar.ItemArray.Skip(1))
        ' The generated EAN is saved as a cdn.TwrEan row under the new product's ID.
        Assert.Equal(ean, Wiersze("SELECT TwE_EAN FROM cdn.TwrEan WHERE TwE_TwrId = " & towar(0))(0)(0))
        ' After the save, Form1 selects the new product and shows its name and unit.
        Assert.Equal({kod, "Listwa dębowa", "KG"}, {forma.ComboBox_Indeks.Text, forma.Label_Nazwa_TWR.Text, forma.Label_JM.Text})

        Nowy_Kod(forma, Kod_Nowy(), Sub(okno)
                                        okno.Button_GenerujEAN.PerformClick()
                                        ' Only the first twelve digits are compared, because the
                                        ' check digit does not rise by one. For example,
                                        ' 2000000000015 must be followed by a base of
                                        ' 200000000002.
                                        Assert.Equal(CLng(Left(ean, 12)) + 1, CLng(Left(okno.TextBox_EAN.Text, 12)))
                                        CType(okno, Form3).Button_Zamknij.PerformClick()
                                    End Sub)
    End Sub

    <Fact>
    Sub Stawki_ZW_i_NP_zapisane_z_flagami()
        Dim forma As Form1 = Uruchom()
        For Each stawka As String In {"ZW", "NP"}
            ' The suffix keeps the two codes distinct even if both are made within the same tick.
            Dim kod As String = Kod_Nowy() & stawka
            Nowy_Kod(forma, kod, Sub(okno)
                                     okno.TextBox_Nazwa.Text = "Usługa " & stawka
                                     Dim stawki As New DataTable
                                     stawki.Columns.Add("Stawka")
                                     stawki.Rows.Add(stawka)
                                     ' A one-row data source makes ZW or NP the only rate the
                                     ' dialog can save.
                                     okno.ComboBox_StawkaVAT.DataSource = stawki
                                     okno.Button_Zapisz.PerformClick()
                                 End Sub)
            Dim flaga As Integer = If(stawka = "ZW", 1, 4)
            ' Skip(7).Take(4) returns Stawka, StawkaZak, Flaga and FlagaZak. Both rates must be 0,
            ' and both flags 1 for ZW or 4 for NP.
            Assert.Equal({0D, 0D, flaga, flaga}, Towary(kod)(0).ItemArray.Skip(7).Take(4))
        Next
    End Sub

    ''' <summary>
    ''' Runs after every test, so a failure inside a dialog answer fails that test here, once its
    ''' windows are closed and its parameters reset.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        Zamknij()
    End Sub

End Class
