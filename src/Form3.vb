' Dialog for entering a new stock item. The caller sets GrupaID, Cena_Pierwotna and Stawka_VAT
' before showing it, and loading fills the VAT, contractor and group controls and preselects that
' group. The price box shows Cena_Pierwotna, optionally scaled by the ratio written in parentheses
' in the unit text, and the unit combo and recalculate checkbox redo that scaling. Saving checks
' the fields, rejects an existing code or EAN while the code box is editable, writes the chosen
' group back into GrupaID and GrupaNazwa, and closes with OK.
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.JK_Funkcje_Zdarzen
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_JK_Operacje
Imports JK_Bibliotekax_4.JK_Progress
Imports JK_Bibliotekax_4.Module_JK_Funkcje

Public Class Form3

    Dim _load As Boolean = True
    Dim JK_Progres As New JK_Progress
    Dim pom_EAN As String = "2000000000008"
    ''' <summary>
    ''' Read on load to preselect a tree node, and overwritten on save with the chosen node's key,
    ''' or 0 for the root.
    ''' </summary>
    Public GrupaID As Integer
    Public GrupaNazwa As String
    ''' <summary>
    ''' Base price as text; every price shown is derived from it, so it must parse as a number once
    ''' dots become commas.
    ''' </summary>
    Public Cena_Pierwotna As String
    Public Stawka_VAT As String
    ''' <summary>
    ''' Full contractor list kept so each dropdown filters from all rows, not from the previous
    ''' filter result.
    ''' </summary>
    Dim pom_tab_KNT As New DataTable
    Private Sub Form3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles Me.Load

        SS_Dolny.Visible = False
        SS_Gorny.Visible = True

        Wypelnij_StawkiVAT()
        ComboBox_StawkaVAT.Text = Stawka_VAT

        ' Active contractors only, shown as "[code] name" and sorted by that text; the blank text
        ' leaves no contractor chosen at start.
        pom_tab_KNT = Tabela_Select("'[' + Knt_Kod +'] ' + Knt_nazwa1 as nazwa, knt_kntid, knt_nip", "cdn.kontrahenci", "Knt_Nieaktywny = 0", "'[' + Knt_Kod +'] ' + Knt_nazwa1", False, 0)
        ComboBox_KNT.DataSource = pom_tab_KNT
        ComboBox_KNT.DisplayMember = "nazwa"
        ComboBox_KNT.ValueMember = "knt_kntid"
        ComboBox_KNT.Text = ""
        Wypelnij_TreeView_Grupy()

        Dim pierwszy As TreeNode()
        ' Groups are keyed by their ID, so the incoming GrupaID is looked up as a node key at any
        ' depth.
        pierwszy = TreeView_Grupy.Nodes.Find(GrupaID, True)
        If pierwszy.Length > 0 Then
            TreeView_Grupy.SelectedNode = pierwszy(0)
            ' With the tree disabled the normal highlight would not stand out, so the preselected
            ' group is coloured instead.
            If TreeView_Grupy.Enabled = False Then
                TreeView_Grupy.HideSelection = True
                TreeView_Grupy.SelectedNode.BackColor = Color.OrangeRed
            End If
        End If

        _load = False
        ' The unit text must hold a ratio such as "karton (6/1)"; this takes what lies between the
        ' first "(" and the next ")", here "6/1".
        Dim pom_jm As String = Mid(ComboBox_JM.Text, InStr(ComboBox_JM.Text, "(") + 1)
        pom_jm = Mid(pom_jm, 1, InStr(pom_jm, ")") - 1)
        ' Price times the first part over the second: "12.50" with "6/1" gives 12,50 * 6 / 1 =
        ' 75,00. Dots become commas because the conversions follow the current culture, which this
        ' code expects to use a comma decimal separator.
        NumericUpDown_Cena.Value = Format(Cena_Pierwotna.Trim.Replace(".", ",") * pom_jm.Split("/")(0).Replace(".", ",") / pom_jm.Split("/")(1).Replace(".", ","), "### ### ##0.00")
        ' If the box was checked, unchecking fires CheckedChanged, which puts the unconverted
        ' price back.
        CheckBox_PrzeliczCene.Checked = False
    End Sub
    Private Sub Wypelnij_StawkiVAT()
        ' VAT rates come from config entry 301, the first four characters read as a number,
        ' highest rate first.
        ComboBox_StawkaVAT.DataSource = Tabela_Select("CAST(SUBSTRING(Kon_Wartosc, 1, 4) AS numeric(5, 2)) AS Stawka ", "CDN.Konfig", "(Kon_Numer = 301)", "CAST(SUBSTRING(Kon_Wartosc, 1, 4) AS numeric(5, 2)) desc", True, 0)
        ComboBox_StawkaVAT.DisplayMember = "Stawka"
        ComboBox_StawkaVAT.ValueMember = "Stawka"

    End Sub
    Private Sub Wypelnij_TreeView_Grupy()

        Dim tab As DataTable
        tab = Tabela_Select("TwG_GIDNumer, TwG_GrONumer, '[' + TwG_Kod +'] ' + TwG_Nazwa as nazwa", "CDN.TwrGrupy", "(TwG_GIDTyp = - 16) AND (TwG_GrOTyp = - 16) and (TwG_GIDNumer>0)", "'[' + TwG_Kod +'] ' + TwG_Nazwa", False, 0)
        ' Root node keyed "0", so groups whose parent number is 0 attach straight under it.
        TreeView_Grupy.Nodes.Add("0", "Grupa Główna")
        ' Rows come in name order, so a group can come before its parent. It waits here, with the
        ' groups under it, until its parent is read.
        Dim czekajace As New TreeNode
        For Each row As DataRow In tab.Rows
            Dim child As New TreeNode
            child.Name = row("TwG_GIDNumer")
            child.Text = row("nazwa")
            ' The parent number is kept in Tag so a group left waiting can be matched when its
            ' parent arrives.
            child.Tag = row("TwG_GrONumer").ToString
            ' ToList takes a snapshot first, because nodes are removed from this collection inside
            ' the loop. For rows A (ID 5, parent 7) then B (ID 7, parent 0): A waits, then B takes
            ' A and goes under the root.
            For Each dziecko As TreeNode In czekajace.Nodes.Cast(Of TreeNode).Where(Function(w) w.Tag = child.Name).ToList
                dziecko.Remove()
                child.Nodes.Add(dziecko)
            Next

            Dim szukaj_rodzica As TreeNode()
            szukaj_rodzica = TreeView_Grupy.Nodes.Find(row("TwG_GrONumer"), True)
            ' A parent may itself still be waiting, in which case the child goes under it there
            ' and enters the tree with it later.
            If szukaj_rodzica.Length = 0 Then szukaj_rodzica = czekajace.Nodes.Find(row("TwG_GrONumer"), True)
            If szukaj_rodzica.Length > 0 Then
                szukaj_rodzica(0).Nodes.Add(child)
            Else
                czekajace.Nodes.Add(child)
            End If

            oo()
        Next

    End Sub

    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        ' Clears the index box on Form1's default instance before cancelling.
        Form1.ComboBox_Indeks.Text = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_Zapisz_Click(sender As Object, e As EventArgs) Handles Button_Zapisz.Click

        ' Checks run in this order, and only the first failing one is reported.
        If TextBox_Kod.Text = "" Then
            JK_Komunikat(_Tlo.Pomaranczowy, _Ikona.Tak_Nie, "", "||Kod towaru nie może być pusty!", "", _Button_Ikona.Ikona_OK, "", _Button_Ikona.Ikona_Brak, True, , , , , _Button_Ikona.Ikona_Brak, Nothing)
            Exit Sub
        End If

        If TextBox_Nazwa.Text = "" Then
            JK_Komunikat(_Tlo.Pomaranczowy, _Ikona.Tak_Nie, "", "||Nazwa towaru nie może być pusta!", "", _Button_Ikona.Ikona_OK, "", _Button_Ikona.Ikona_Brak, True, , , , , _Button_Ikona.Ikona_Brak, Nothing)
            Exit Sub
        End If
        If ComboBox_JM.Text = "" Then
            JK_Komunikat(_Tlo.Pomaranczowy, _Ikona.Tak_Nie, "", "||Jednostka miary nie może być pusta!", "", _Button_Ikona.Ikona_OK, "", _Button_Ikona.Ikona_Brak, True, , , , , _Button_Ikona.Ikona_Brak, Nothing)
            Exit Sub
        End If
        If ComboBox_StawkaVAT.Text = "" Then
            JK_Komunikat(_Tlo.Pomaranczowy, _Ikona.Tak_Nie, "", "||Stawka VAT nie może być pusta!", "", _Button_Ikona.Ikona_OK, "", _Button_Ikona.Ikona_Brak, True, , , , , _Button_Ikona.Ikona_Brak, Nothing)
            Exit Sub
        End If

        ' The duplicate checks run only while the code box is editable.
        If TextBox_Kod.Enabled Then
            Dim _tab As DataTable
            ' Single quotes are doubled so the typed code stays inside the SQL string literal.
            _tab = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("twr_twrid", "cdn.Towary", "Twr_Kod = '" & Me.TextBox_Kod.Text.Trim.Replace("'", "''") & "'", "", False, 0)
            If _tab.Rows.Count > 0 Then
                JK_Komunikat(_Tlo.Pomaranczowy, _Ikona.Tak_Nie, "", "||Kod towaru: " & Me.TextBox_Kod.Text.Trim & " już istnieje, użyj innego!", "", _Button_Ikona.Ikona_OK, "", _Button_Ikona.Ikona_Brak, True, , , , , _Button_Ikona.Ikona_Brak, Nothing)
                Exit Sub
            End If
            _tab = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Twe_EAN", "cdn.TwrEan", "Twe_EAN = '" & Me.TextBox_EAN.Text.Trim.Replace("'", "''") & "'", "", False, 0)
            If _tab.Rows.Count > 0 Then
                JK_Komunikat(_Tlo.Pomaranczowy, _Ikona.Tak_Nie, "", "||EAN: " & Me.TextBox_EAN.Text.Trim & " towaru: " & Me.TextBox_Kod.Text.Trim & " już istnieje, użyj innego!", "", _Button_Ikona.Ikona_OK, "", _Button_Ikona.Ikona_Brak, True, , , , , _Button_Ikona.Ikona_Brak, Nothing)
                Exit Sub
            End If
        End If

        ' False when no node is selected, which falls back to the root group.
        If TypeOf (Me.TreeView_Grupy.SelectedNode) Is System.Windows.Forms.TreeNode Then
            Me.GrupaID = Me.TreeView_Grupy.SelectedNode.Name
            Me.GrupaNazwa = Me.TreeView_Grupy.SelectedNode.Text

        Else
            Me.GrupaID = 0
            Me.GrupaNazwa = "Grupa Główna"
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Button_GenerujEAN_Click(sender As Object, e As EventArgs) Handles Button_GenerujEAN.Click
        Try
            ' Takes the highest 13-character EAN stored within the range named in this query;
            ' string comparison works because all candidates have the same length.
            Dim tab1 As DataTable = Tabela_Select("max(TwE_EAN) as EAN", "cdn.TwrEan", "TwE_EAN>= '2000000000008' and TwE_EAN< '2999999999991' and LEN(TwE_EAN)=13", "", False, 0)
            If tab1.Rows.Count = 0 OrElse IsDBNull(tab1.Rows(0)("EAN")) Then
                pom_EAN = "2000000000008"
            Else
                ' The first 12 digits plus one, with a new check digit: "2000000000008" gives
                ' 200000000001, then "2000000000015".
                pom_EAN = JK_Generuj_EAN(CStr(Mid(tab1.Rows(0)("EAN"), 1, 12) + 1))
            End If
            TextBox_EAN.Text = pom_EAN
        Catch ex As Exception
            JK_Komunikat(_Tlo.Czerwony, _Ikona.Stop, , "||Błąd przy generowaniu EAN: " & ex.Message)
        End Try
        ' Focus and selection let the user type over the proposal straight away.
        TextBox_EAN.Focus()
        TextBox_EAN.SelectAll()
    End Sub

    ''' <summary>
    ''' Needs exactly 12 digit characters; a non-digit makes CInt throw. Odd positions weigh 1 and
    ''' even positions weigh 3, and the check digit brings the sum up to a multiple of ten.
    ''' </summary>
    Function JK_Generuj_EAN(_12_cyfr_EAN As String) As String
        Dim Suma As Integer = 0
        Dim Modulo As Integer
        For i As Integer = 12 To 1 Step -1
            Dim Cyfra As Integer = CInt(Mid(_12_cyfr_EAN, i, 1))
            If (i And 1) = 1 Then
                Suma = Suma + Cyfra
            Else
                Suma = Suma + Cyfra * 3
            End If
        Next
        Modulo = Suma Mod 10
        ' For "200000000001" the sum is 2 + 1*3 = 5, so the digit is 10 - 5 = 5; a sum already
        ' divisible by ten gives 0.
        Return _12_cyfr_EAN + If(Modulo = 0, 0, 10 - Modulo).ToString
    End Function

    Private Sub ComboBox_JM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_JM.SelectedIndexChanged
        ' The unit change alters the price only while recalculation is on; otherwise the current
        ' price stays.
        If CheckBox_PrzeliczCene.Checked = True Then
            Dim pom_jm As String = Mid(ComboBox_JM.Text, InStr(ComboBox_JM.Text, "(") + 1)
            pom_jm = Mid(pom_jm, 1, InStr(pom_jm, ")") - 1)
            NumericUpDown_Cena.Value = Format(Cena_Pierwotna.Trim().Replace(".", ",") * pom_jm.Split("/")(0).Replace(".", ",") / pom_jm.Split("/")(1).Replace(".", ","), "### ### ##0.00")
        End If
    End Sub

    Private Sub CheckBox_PrzeliczCene_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_PrzeliczCene.CheckedChanged

        ' An empty unit has no ratio to parse, so the price is left as it is.
        If ComboBox_JM.Text.Trim = "" Then Exit Sub

        If CheckBox_PrzeliczCene.Checked = False Then
            ' Unchecked shows the unconverted base price.
            NumericUpDown_Cena.Value = Format(CDbl(Cena_Pierwotna.Trim.Replace(".", ",")), "### ### ##0.00")
        Else
            Dim pom_jm As String = Mid(ComboBox_JM.Text, InStr(ComboBox_JM.Text, "(") + 1)
            pom_jm = Mid(pom_jm, 1, InStr(pom_jm, ")") - 1)
            NumericUpDown_Cena.Value = Format(Cena_Pierwotna.Trim.Replace(".", ",") * pom_jm.Split("/")(0).Replace(".", ",") / pom_jm.Split("/")(1).Replace(".", ","), "### ### ##0.00")
        End If


    End Sub

    Private Sub ComboBox_KNT_DropDown(sender As Object, e As EventArgs) Handles ComboBox_KNT.DropDown
        Try
            ' Clone copies the columns but no rows, so matches can be imported into it.
            Dim newDT As DataTable = pom_tab_KNT.Clone()
            For Each row As DataRow In pom_tab_KNT.Rows
                ' Case-insensitive match of the typed text against either the display name or the
                ' tax number.
                If InStr(row("nazwa").ToString.ToUpper, ComboBox_KNT.Text.ToUpper) > 0 Or InStr(row("knt_nip").ToString.ToUpper, ComboBox_KNT.Text.ToUpper) > 0 Then
                    newDT.ImportRow(row)
                End If
            Next
            ' Binding the filtered copy narrows the list the user sees while pom_tab_KNT keeps
            ' every row.
            ComboBox_KNT.DataSource = newDT
        Catch ex As Exception
            oo()
        End Try
    End Sub
End Class
