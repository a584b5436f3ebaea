' Stand-in for the author's library JK_Bibliotekax_4, which is not to be had: the base form, database
' access, the registry parameters, messages, the sign-in to the ERP and its status window, with only
' the members that the program calls. The licence check has no server here and always refuses, so
' every start is the demo version.
Namespace JK_Bibliotekax_4

    ''' <summary>Base of the program's forms: a status strip at the top and at the bottom.</summary>
    Public Class Form_Pusta
        Inherits Form

        Protected SS_Gorny As New StatusStrip With {.Dock = DockStyle.Top}
        Protected SS_Dolny As New StatusStrip With {.Dock = DockStyle.Bottom}
        Protected _Form_Opcje As New Control

        Public Sub New()
            ' Keys reach the form before its controls, so a form can take shortcuts from any field.
            KeyPreview = True
            Controls.AddRange({SS_Gorny, SS_Dolny})
        End Sub

    End Class

    ''' <summary>A "please wait" window: Show(owner) and Hide() of the plain form.</summary>
    Public Class JK_Wait
        Inherits Form

        Public Sub New()
            Text = "Proszę czekać..."
            ClientSize = New Size(240, 40)
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
        End Sub

    End Class

    ''' <summary>A progress window; the program only creates it.</summary>
    Public Class JK_Progress
    End Class

    Public Module JK_Globalne
        Public _Licencja_Wersja As String = "DEMO"
        Public _Czy_Wersja_Demo As Boolean = True
        Public _Wspolpraca_Z_Optima As Boolean
        Public _Sprawdzac_Wersje As Boolean
    End Module

    Public Module Module_JK_Tabele

        Friend _Polaczenie As Odbc.OdbcConnection

        ''' <summary>
        ''' Opens the connection named "Baza" in the program's configuration and sets Tag of the form
        ''' to True; when it cannot, it tells the user (if asked to) and sets Tag to False.
        ''' </summary>
        Public Sub Ustal_Connection(_Forma As Form, _Pokaz_Komunikat As Boolean, _Moduly As String, _Sprawdz_Licencje As Boolean)
            If _Polaczenie IsNot Nothing Then _Polaczenie.Dispose()
            Try
                _Polaczenie = New Odbc.OdbcConnection(Configuration.ConfigurationManager.ConnectionStrings("Baza").ConnectionString)
                _Polaczenie.Open()
                _Forma.Tag = True
            Catch ex As Exception
                If _Pokaz_Komunikat Then JK_Komunikat(_Tlo.Czerwony, _Ikona.Stop, , "||Nie mogę połączyć się z bazą danych!|" & ex.Message)
                _Forma.Tag = False
            End Try
            ' The licence server of the modules is not to be had: its stand-in refuses, so this is the demo.
            If _Sprawdz_Licencje Then
                _Czy_Wersja_Demo = True
                _Licencja_Wersja = "DEMO"
            End If
        End Sub

        ''' <summary>
        ''' Runs SELECT [DISTINCT] columns FROM table [WHERE condition] [ORDER BY order] as given.
        ''' A timeout of 0 waits as long as it takes.
        ''' </summary>
        Public Function Tabela_Select(_Kolumny As String, _Tabela As String, Optional _Warunek As String = "", Optional _Sortowanie As String = "", Optional _Bez_Powtorzen As Boolean = False, Optional _Limit_Czasu As Integer = 0) As DataTable
            Dim sql As String = "SELECT " & If(_Bez_Powtorzen, "DISTINCT ", "") & _Kolumny & " FROM " & _Tabela
            If _Warunek <> "" Then sql &= " WHERE " & _Warunek
            If _Sortowanie <> "" Then sql &= " ORDER BY " & _Sortowanie
            Dim tabela As New DataTable
            Using polecenie As New Odbc.OdbcCommand(sql, _Polaczenie) With {.CommandTimeout = _Limit_Czasu}
                Using adapter As New Odbc.OdbcDataAdapter(polecenie)
                    adapter.Fill(tabela)
                End Using
            End Using
            Return tabela
        End Function

    End Module

    Public Module JK_Struktury

        Public MyApp_Par_Dodatkowe As New MyApp_Par_Dodatkowe_Class

        ''' <summary>The program's parameters, by name, with their defaults.</summary>
        Public Class MyApp_Par_Dodatkowe_Class
            Inherits Dictionary(Of String, Par_Dodatkowy)

            Public Class Par_Dodatkowy
                Public Enum MyApp_Par_Dodatkowe_Enum_Typ_Elementow
                    Tekst
                    TwoStateBoolean
                End Enum
                Public Wartosc_Domyslna As String
                Public Opis As String
                Public Typ As MyApp_Par_Dodatkowe_Enum_Typ_Elementow
                Public Dozwolone_Wartosci As String()
            End Class

            Public Sub AddNew(_Nazwa As String, _Wartosc_Domyslna As String, Optional _Opis As String = "", Optional _Typ As Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow = Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Tekst, Optional _Dozwolone_Wartosci As String() = Nothing)
                Me(_Nazwa) = New Par_Dodatkowy With {.Wartosc_Domyslna = _Wartosc_Domyslna, .Opis = _Opis, .Typ = _Typ, .Dozwolone_Wartosci = _Dozwolone_Wartosci}
            End Sub

        End Class

    End Module

    ''' <summary>Parameters as values of HKEY_CURRENT_USER\Software\(product name).</summary>
    Public Module JK_Rejestry

        Private ReadOnly Property Klucz As String
            Get
                Return "HKEY_CURRENT_USER\Software\" & Application.ProductName
            End Get
        End Property

        ''' <summary>The stored value, else the default that MyApp_Par_Dodatkowe.AddNew registered.</summary>
        Public Function Rejestr_Odczytaj(_Nazwa As String) As Object
            Dim wartosc As Object = Microsoft.Win32.Registry.GetValue(Klucz, _Nazwa, Nothing)
            If wartosc Is Nothing AndAlso MyApp_Par_Dodatkowe.ContainsKey(_Nazwa) Then wartosc = MyApp_Par_Dodatkowe(_Nazwa).Wartosc_Domyslna
            Return wartosc
        End Function

        Public Sub Rejestr_Zapisz(_Nazwa As String, _Wartosc As Object, _Pokaz_Blad As Boolean)
            Try
                Microsoft.Win32.Registry.SetValue(Klucz, _Nazwa, _Wartosc)
            Catch ex As Exception
                If _Pokaz_Blad Then JK_Komunikat(_Tlo.Czerwony, _Ikona.Stop, , "||Nie mogę zapisać parametru " & _Nazwa & "!|" & ex.Message)
            End Try
        End Sub

    End Module

    Public Module Module_JK_Funkcje

        ''' <summary>The library's own encoding of a stored value. Only encoding is called, so only it is here.</summary>
        Public Function JK_Kr(_Tekst As String, _Koduj As Boolean) As String
            If Not _Koduj Then Throw New NotSupportedException("JK_Kr: only encoding is part of this stand-in.")
            Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(_Tekst))
        End Function

        Public Function JK_Null(_Wartosc As Object, _Domyslna As Object) As Object
            If _Wartosc Is Nothing OrElse IsDBNull(_Wartosc) Then Return _Domyslna
            Return _Wartosc
        End Function

    End Module

    Public Module JK_Funkcje_Zdarzen

        ''' <summary>Lets the windows process their waiting events.</summary>
        Public Sub oo()
            Application.DoEvents()
        End Sub

    End Module

    Public Module Module_Komunikat

        Public Enum _Tlo
            Czerwony
            Pomaranczowy
        End Enum

        Public Enum _Ikona
            Information
            [Stop]
            Tak_Nie
        End Enum

        Public Enum _Button_Ikona
            Ikona_OK
            Ikona_Brak
        End Enum

        ''' <summary>
        ''' A modal message with an OK button. "|" in the text breaks the line. Of the other arguments,
        ''' the stand-in uses the background, the title, the caption of the first button and the owner.
        ''' </summary>
        Public Sub JK_Komunikat(_Kolor As _Tlo, _Rodzaj_Ikony As _Ikona, Optional _Tytul As String = "", Optional _Tresc As String = "", Optional _Przycisk1 As String = "", Optional _Przycisk1_Ikona As _Button_Ikona = _Button_Ikona.Ikona_OK, Optional _Przycisk2 As String = "", Optional _Przycisk2_Ikona As _Button_Ikona = _Button_Ikona.Ikona_Brak, Optional _Modalny As Boolean = True, Optional _Przycisk3 As String = "", Optional _Szerokosc As Integer = 0, Optional _Wysokosc As Integer = 0, Optional _Czas As Integer = 0, Optional _Przycisk3_Ikona As _Button_Ikona = _Button_Ikona.Ikona_Brak, Optional _Wlasciciel As Form = Nothing)
            Using okno As New Form With {.Name = "JK_Komunikat", .Text = If(_Tytul = "", Application.ProductName, _Tytul), .ClientSize = New Size(420, 150),
                                         .BackColor = If(_Kolor = _Tlo.Czerwony, Color.MistyRose, Color.Moccasin), .StartPosition = FormStartPosition.CenterScreen}
                Dim ok As New Button With {.Text = If(_Przycisk1 = "", "OK", _Przycisk1), .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
                okno.Controls.Add(New Label With {.Text = Join(_Tresc.Split({"|"c}, StringSplitOptions.RemoveEmptyEntries), vbCrLf), .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
                okno.Controls.Add(ok)
                okno.AcceptButton = ok
                okno.ShowDialog(_Wlasciciel)
            End Using
        End Sub

    End Module

    ''' <summary>The sign-in to the ERP, a plain stand-in: it signs in to every module without asking.</summary>
    Public Module JK_OPT

        Public JK_OPT_Login As CDN.Logowanie
        Public JK_OPT_Sesja As CDN.Sesja

        Public Function JK_CDN_LogowanieAutomatyczne(_Moduly As String) As Boolean
            JK_OPT_Login = New CDN.Logowanie
            Return True
        End Function

        Public Sub Wylogowanie()
            JK_OPT_Sesja = Nothing
            JK_OPT_Login = Nothing
        End Sub

    End Module

    ''' <summary>
    ''' The status window: a line a step. A line that starts with "#C" is an error, shown in red
    ''' without the prefix and counted.
    ''' </summary>
    Public Module Form_Status

        Public Form_Status_Formatka As Form
        Public Form_Status_Bledow As Integer
        Public Form_Status_Ostrzezen As Integer
        Public Form_Status_Status_Blad As Boolean
        Private Lista As ListView

        Public Sub Form_Status_Dodaj_Opis(_Opis As String)
            If Form_Status_Formatka Is Nothing OrElse Form_Status_Formatka.IsDisposed Then
                Form_Status_Formatka = New Form With {.Name = "Form_Status", .Text = "Status", .ClientSize = New Size(600, 300)}
                Lista = New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .HeaderStyle = ColumnHeaderStyle.None}
                Lista.Columns.Add("Opis", 580)
                Form_Status_Formatka.Controls.Add(Lista)
                Form_Status_Bledow = 0
                Form_Status_Ostrzezen = 0
                Form_Status_Status_Blad = False
                Form_Status_Formatka.Show()
            End If
            Dim linia As ListViewItem = Lista.Items.Add(_Opis)
            If _Opis.StartsWith("#C") Then
                linia.Text = _Opis.Substring(2)
                linia.ForeColor = Color.Red
                Form_Status_Bledow += 1
                Form_Status_Status_Blad = True
            End If
            oo()
        End Sub

        Public Sub Form_Status_Zamknij_Okno()
            If Form_Status_Formatka IsNot Nothing Then Form_Status_Formatka.Close()
        End Sub

    End Module

End Namespace
