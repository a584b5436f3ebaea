' Stand-in for the ERP's business objects (CDNHlmn, CDNHeal, CDNTwrb1, OP_KASBOLib) and their
' session, which are not to be had: the members that the program calls. A collection's Item loads
' the one object that an SQL filter selects from its cdn table; AddNew makes a new object that the
' session keeps, and the session's Save writes the new objects to the database in one transaction.
Namespace CDN

    ''' <summary>
    ''' Logowanie hands out a new Sesja, and Sesja.CreateObject maps each of seven names to a
    ''' Kolekcja over its cdn table; any other name throws ArgumentException. Item builds the object
    ''' from the first row the filter returns and throws KeyNotFoundException when there is none.
    ''' AddNew only queues the object in its session. Save inserts the queue in order and clears it
    ''' only after Commit, so a failing insert leaves the queue as it was. DokumentHaMag and Towar
    ''' write their own rows; other objects write nothing.
    ''' </summary>
    Public Class Logowanie
        Public Function CreateSession() As Sesja
            Return New Sesja
        End Function
    End Class

    Public Class Sesja

        Friend ReadOnly Nowe As New List(Of Obiekt)

        Public Function CreateObject(_Nazwa As String) As Object
            Select Case _Nazwa
                Case "CDN.DefinicjeDokumentow" : Return New Kolekcja(Me, "cdn.DokDefinicje", Function() New CDNHeal.DefinicjaDokumentuClass)
                Case "CDN.DokumentyHaMag" : Return New Kolekcja(Me, "cdn.DokNag", Function() New CDNHlmn.DokumentHaMag)
                Case "CDN.Kontrahenci" : Return New Kolekcja(Me, "cdn.Kontrahenci", Function() New Obiekt)
                Case "CDN.Magazyny" : Return New Kolekcja(Me, "cdn.Magazyny", Function() New CDNHlmn.Magazyn)
                Case "CDN.Kategorie" : Return New Kolekcja(Me, "cdn.Kategorie", Function() New Obiekt)
                Case "CDN.DefAtrybuty" : Return New Kolekcja(Me, "cdn.DefAtrybuty", Function() New CDNTwrb1.DefAtrybutClass)
                Case "CDN.Towary" : Return New CDNTwrb1.Towary(Me)
            End Select
            Throw New ArgumentException("Nieznany obiekt: " & _Nazwa)
        End Function

        Public Sub Save()
            Using transakcja As Odbc.OdbcTransaction = JK_Bibliotekax_4._Polaczenie.BeginTransaction()
                For Each obiekt As Obiekt In Nowe
                    obiekt.Zapisz(transakcja)
                Next
                transakcja.Commit()
            End Using
            Nowe.Clear()
        End Sub

    End Class

    Public Class Kolekcja

        Private ReadOnly _Sesja As Sesja
        Private ReadOnly _Tabela As String
        Private ReadOnly _Nowy As Func(Of Obiekt)

        Public Sub New(Sesja As Sesja, Tabela As String, Nowy As Func(Of Obiekt))
            _Sesja = Sesja
            _Tabela = Tabela
            _Nowy = Nowy
        End Sub

        Public Function Item(_Filtr As String) As Obiekt
            Dim tabela As DataTable = JK_Bibliotekax_4.Tabela_Select("*", _Tabela, _Filtr)
            If tabela.Rows.Count = 0 Then Throw New KeyNotFoundException("Brak obiektu w " & _Tabela & " dla: " & _Filtr)
            Dim obiekt As Obiekt = _Nowy()
            obiekt.Wczytaj(tabela.Rows(0))
            Return obiekt
        End Function

        Public Function AddNew() As Obiekt
            Dim obiekt As Obiekt = _Nowy()
            _Sesja.Nowe.Add(obiekt)
            Return obiekt
        End Function

    End Class

    ''' <summary>A business object; the first column of its table is its ID.</summary>
    Public Class Obiekt

        Public ID As Integer

        Friend Overridable Sub Wczytaj(Wiersz As DataRow)
            ID = CInt(Wiersz(0))
        End Sub

        Friend Overridable Sub Zapisz(Transakcja As Odbc.OdbcTransaction)
        End Sub

        ''' <summary>Runs an SQL statement with ? parameters in the transaction; returns the first value.</summary>
        Protected Shared Function Wykonaj(Transakcja As Odbc.OdbcTransaction, Sql As String, ParamArray Wartosci() As Object) As Object
            Using polecenie As New Odbc.OdbcCommand(Sql, Transakcja.Connection, Transakcja)
                For Each wartosc As Object In Wartosci
                    polecenie.Parameters.AddWithValue("p" & polecenie.Parameters.Count, If(wartosc, DBNull.Value))
                Next
                Return polecenie.ExecuteScalar()
            End Using
        End Function

    End Class

    Public Class Pozycje(Of T As New)
        Inherits List(Of T)

        Public Function AddNew() As T
            Dim pozycja As New T
            Add(pozycja)
            Return pozycja
        End Function

    End Class

End Namespace

Namespace OP_KASBOLib

    Public Class Numerator
        Public DefinicjaDokumentu As CDNHeal.DefinicjaDokumentu
        Public NumerNr As Integer
    End Class

End Namespace

Namespace CDNHeal

    Public Class DefinicjaDokumentu
        Inherits CDN.Obiekt

        Public Symbol As String
        Public Klasa As Integer

        Friend Overrides Sub Wczytaj(Wiersz As DataRow)
            MyBase.Wczytaj(Wiersz)
            Symbol = Wiersz("DDf_Symbol")
            Klasa = Wiersz("DDf_Klasa")
        End Sub

    End Class

    Public Class DefinicjaDokumentuClass
        Inherits DefinicjaDokumentu
    End Class

End Namespace

Namespace CDNHlmn

    Public Class Magazyn
        Inherits CDN.Obiekt
    End Class

    Public Class ElementHaMagClass
        Public Ilosc As Double
        Public Towar As CDNTwrb1.Towar
        Public CenaT As Double

        Public ReadOnly Property TowarKod As String
            Get
                Return Towar.Kod
            End Get
        End Property
    End Class

    ''' <summary>A warehouse document: a header row, a row per element and a row per attribute.</summary>
    Public Class DokumentHaMag
        Inherits CDN.Obiekt

        Public DataDok As Date
        Public DataWys As Date
        Public Rodzaj As Integer
        Public TypDokumentu As Integer
        Public ReadOnly Numerator As New OP_KASBOLib.Numerator
        Public Podmiot As CDN.Obiekt
        Public MagazynZrodlowy As Magazyn
        Public Kategoria As CDN.Obiekt
        Public ReadOnly Atrybuty As New CDN.Pozycje(Of CDNTwrb1.DokAtrybutClass)
        Public ReadOnly Elementy As New CDN.Pozycje(Of ElementHaMagClass)
        ''' <summary>A new document stays in the buffer (1) until the caller sets 0.</summary>
        Public Bufor As Integer = 1
        ''' <summary>Set by Save: symbol/number/year, e.g. "RW/41/2026".</summary>
        Public NumerPelny As String

        Friend Overrides Sub Zapisz(Transakcja As Odbc.OdbcTransaction)
            Dim definicja As CDNHeal.DefinicjaDokumentu = Numerator.DefinicjaDokumentu
            NumerPelny = definicja.Symbol & "/" & Numerator.NumerNr & "/" & DataDok.Year
            ID = Wykonaj(Transakcja, "INSERT INTO cdn.DokNag (DoN_DDfID, DoN_Symbol, DoN_NumerNr, DoN_NumerPelny, DoN_DataDok, DoN_DataWys, DoN_Rodzaj, DoN_TypDokumentu, DoN_PodmiotID, DoN_MagZrdID, DoN_KatID, DoN_Bufor) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?) RETURNING DoN_DoNID",
                         definicja.ID, definicja.Symbol, Numerator.NumerNr, NumerPelny, DataDok, DataWys, Rodzaj, TypDokumentu, Podmiot.ID, MagazynZrodlowy.ID, If(Kategoria Is Nothing, Nothing, CObj(Kategoria.ID)), Bufor)
            For Each element As ElementHaMagClass In Elementy
                Wykonaj(Transakcja, "INSERT INTO cdn.DokElem (DoE_DoNID, DoE_Lp, DoE_TwrID, DoE_Ilosc, DoE_CenaT) VALUES (?, ?, ?, ?, ?)",
                        ID, Elementy.IndexOf(element) + 1, element.Towar.ID, element.Ilosc, element.CenaT)
            Next
            For Each atrybut As CDNTwrb1.DokAtrybutClass In Atrybuty
                Wykonaj(Transakcja, "INSERT INTO cdn.DokAtr (DoA_DoNID, DoA_DeAId, DoA_Wartosc) VALUES (?, ?, ?)", ID, atrybut.DefAtrybut.ID, atrybut.Wartosc)
            Next
        End Sub

    End Class

End Namespace

Namespace CDNTwrb1

    Public Class DefAtrybutClass
        Inherits CDN.Obiekt
    End Class

    Public Class DokAtrybutClass
        Public DefAtrybut As DefAtrybutClass
        Public Wartosc As String
    End Class

    Public Class Towary
        Inherits CDN.Kolekcja

        Public Sub New(Sesja As CDN.Sesja)
            MyBase.New(Sesja, "cdn.Towary", Function() New Towar)
        End Sub

    End Class

    ''' <summary>A product: a cdn.Towary row, and its EAN, when it has one, as a cdn.TwrEan row.</summary>
    Public Class Towar
        Inherits CDN.Obiekt

        Public Kod As String
        Public Nazwa As String
        Public Opis As String
        Public JM As String
        Public EAN As String
        Public NumerKat As String
        Public KodDostawcy As String
        Public DostawcaID As Integer
        Public TwGGIDNumer As Integer
        Public Stawka As Double
        Public StawkaZak As Double
        Public Flaga As Integer
        Public FlagaZak As Integer
        Public JMCalkowite As Integer
        Public SplitPay As Integer
        Public Produkt As Integer
        Public Typ As Integer
        Public EdycjaNazwy As Integer
        Public EdycjaOpisu As Integer

        Friend Overrides Sub Wczytaj(Wiersz As DataRow)
            MyBase.Wczytaj(Wiersz)
            Kod = Wiersz("Twr_Kod")
        End Sub

        Friend Overrides Sub Zapisz(Transakcja As Odbc.OdbcTransaction)
            ID = Wykonaj(Transakcja, "INSERT INTO cdn.Towary (Twr_Kod, Twr_Nazwa, Twr_Opis, Twr_JM, Twr_NumerKat, Twr_KodDostawcy, Twr_DostawcaID, Twr_TwGGIDNumer, Twr_Stawka, Twr_StawkaZak, Twr_Flaga, Twr_FlagaZak, Twr_JMCalkowite, Twr_SplitPay, Twr_Produkt, Twr_Typ, Twr_EdycjaNazwy, Twr_EdycjaOpisu) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?) RETURNING Twr_TwrId",
                         Kod, Nazwa, Opis, JM, NumerKat, KodDostawcy, DostawcaID, TwGGIDNumer, Stawka, StawkaZak, Flaga, FlagaZak, JMCalkowite, SplitPay, Produkt, Typ, EdycjaNazwy, EdycjaOpisu)
            If If(EAN, "") <> "" Then Wykonaj(Transakcja, "INSERT INTO cdn.TwrEan (TwE_TwrId, TwE_EAN) VALUES (?, ?)", ID, EAN)
        End Sub

    End Class

End Namespace
