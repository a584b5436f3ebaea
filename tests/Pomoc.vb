' What the tests share: the program started as it starts itself, keys sent as the window gets them,
' answers to its modal windows, and the database.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Pomoc

    Private ReadOnly Ustawione As New List(Of String)
    Private Blad_Odpowiedzi As Exception

    ''' <summary>
    ''' Stores the given parameters (name, value, name, value ...), then starts Form1 as the program
    ''' does, through its default instance, and shows it.
    ''' </summary>
    Function Uruchom(ParamArray parametry As String()) As Form1
        For i As Integer = 0 To parametry.Length - 1 Step 2
            Rejestr_Zapisz(parametry(i), parametry(i + 1), True)
            Ustawione.Add(parametry(i))
        Next
        Dim forma As Form1 = JK_OPT_SzybkieDokumenty.My.MyProject.Forms.Form1
        forma.Show()
        Application.DoEvents()
        Return forma
    End Function

    ''' <summary>Closes every window and puts the stored parameters back to their defaults.</summary>
    Sub Zamknij()
        JK_OPT_SzybkieDokumenty.My.MyProject.Forms.Form1 = Nothing
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList
            okno.Close()
        Next
        For Each nazwa As String In Ustawione
            Rejestr_Zapisz(nazwa, MyApp_Par_Dodatkowe(nazwa).Wartosc_Domyslna, True)
        Next
        Ustawione.Clear()
        If Blad_Odpowiedzi IsNot Nothing Then
            Dim blad As Exception = Blad_Odpowiedzi
            Blad_Odpowiedzi = Nothing
            Throw New Exception("A modal window's answer failed.", blad)
        End If
    End Sub

    ''' <summary>A key as the window gets it: WM_KEYDOWN, or WM_CHAR for a character.</summary>
    Sub Klawisz(kontrolka As Control, klawisz As Keys)
        Komunikat_Okna(kontrolka, &H100, klawisz)
    End Sub

    Sub Pisz(kontrolka As Control, znaki As String)
        For Each znak As Char In znaki
            Komunikat_Okna(kontrolka, &H102, AscW(znak))
        Next
    End Sub

    Private Sub Komunikat_Okna(kontrolka As Control, rodzaj As Integer, kod As Integer)
        kontrolka.Focus()
        Dim wndproc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        wndproc.Invoke(kontrolka, {Message.Create(kontrolka.Handle, rodzaj, New IntPtr(kod), IntPtr.Zero)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers the next modal window of that name, from a timer of the modal loop. What fails there
    ''' closes the window, and Zamknij reports it.
    ''' </summary>
    Sub Odpowiedz(nazwa As String, akcja As Action(Of Form))
        Dim zegar As New Timer With {.Interval = 50}
        AddHandler zegar.Tick, Sub()
                                   Dim okno As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Name = nazwa AndAlso f.Visible)
                                   If okno Is Nothing Then Exit Sub
                                   ' Mono runs timers while a window shows its controls, also inside its Load:
                                   ' the answer waits for the loaded window, as a user does.
                                   If Not GetType(Form).GetField("is_loaded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(okno) Then Exit Sub
                                   zegar.Dispose()
                                   Try
                                       akcja(okno)
                                   Catch ex As Exception
                                       Blad_Odpowiedzi = ex
                                       okno.Close()
                                   End Try
                               End Sub
        zegar.Start()
    End Sub

    ''' <summary>Takes the step and returns the text of the JK_Komunikat that it shows, which it closes.</summary>
    Function Komunikat(krok As Action) As String
        Dim tekst As String = Nothing
        Odpowiedz("JK_Komunikat", Sub(okno)
                                      tekst = okno.Controls.OfType(Of Label).Single.Text
                                      okno.Close()
                                  End Sub)
        krok()
        Return tekst
    End Function

    ''' <summary>Chooses a product as a user does: the code box emptied, then the product chosen.</summary>
    Sub Wybierz(forma As Form1, kod As String)
        forma.ComboBox_Indeks.SelectedIndex = -1
        forma.ComboBox_Indeks.SelectedIndex = forma.ComboBox_Indeks.FindStringExact(kod)
        Application.DoEvents()
    End Sub

    ''' <summary>Enters a line: the product, Tab, the quantity, Tab to the price, then the add button.</summary>
    Sub Pozycja(forma As Form1, kod As String, ilosc As Decimal)
        Wybierz(forma, kod)
        forma.NumericUpDown_Ilosc.Focus()
        forma.NumericUpDown_Ilosc.Value = ilosc
        forma.NumericUpDown_Cena.Focus()
        forma.Button_Dodaj_Pozycje.PerformClick()
        Application.DoEvents()
    End Sub

    Function Teksty(lista As ComboBox) As IEnumerable(Of String)
        Return lista.Items.Cast(Of Object).Select(Function(w) lista.GetItemText(w)).ToList
    End Function

    Function Wiersze(sql As String) As DataRowCollection
        Using polaczenie As New Odbc.OdbcConnection(Configuration.ConfigurationManager.ConnectionStrings("Baza").ConnectionString)
            Dim tabela As New DataTable
            Using adapter As New Odbc.OdbcDataAdapter(sql, polaczenie)
                adapter.Fill(tabela)
            End Using
            Return tabela.Rows
        End Using
    End Function

End Module
