<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DTP_Data = New System.Windows.Forms.DateTimePicker()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.DGV_Towary = New System.Windows.Forms.DataGridView()
        Me.DGV_Towary_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Kod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_JMsurowca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Ilosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Cena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_IloscRW = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_ALL = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label_Wartosc_Dok = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button_Edytuj = New System.Windows.Forms.Button()
        Me.Button_Kosz = New System.Windows.Forms.Button()
        Me.Label_Nazwa_TWR = New System.Windows.Forms.Label()
        Me.Label_JM = New System.Windows.Forms.Label()
        Me.Label_IloscAKT = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Wartosc = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Cena = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Ilosc = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_Indeks = New System.Windows.Forms.ComboBox()
        Me.Button_Dodaj_Pozycje = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_NrDok = New System.Windows.Forms.TextBox()
        Me.TextBox_Zlecenie = New System.Windows.Forms.TextBox()
        Me.ComboBox_Magazyn = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Konto = New System.Windows.Forms.ComboBox()
        Me.ComboBox_KNT = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Dokument = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.DGV_Towary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ALL.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown_Wartosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Cena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Ilosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(22, 22)
        '
        'DTP_Data
        '
        Me.DTP_Data.Checked = False
        Me.DTP_Data.CustomFormat = "yyyy-MM-dd"
        Me.DTP_Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Data.Location = New System.Drawing.Point(23, 43)
        Me.DTP_Data.Name = "DTP_Data"
        Me.DTP_Data.Size = New System.Drawing.Size(103, 20)
        Me.DTP_Data.TabIndex = 1
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackgroundImage = CType(resources.GetObject("Button_Zapisz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.Image = CType(resources.GetObject("Button_Zapisz.Image"), System.Drawing.Image)
        Me.Button_Zapisz.Location = New System.Drawing.Point(707, 26)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(164, 86)
        Me.Button_Zapisz.TabIndex = 94
        Me.Button_Zapisz.TabStop = False
        Me.Button_Zapisz.Text = "(F3) Zatwierdź dokument" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "i dodaj następny"
        Me.Button_Zapisz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'DGV_Towary
        '
        Me.DGV_Towary.AccessibleName = ""
        Me.DGV_Towary.AllowUserToAddRows = False
        Me.DGV_Towary.AllowUserToDeleteRows = False
        Me.DGV_Towary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Towary.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV_Towary.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Towary.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Towary.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV_Towary.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Towary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Towary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Towary_id, Me.Column1, Me.DGV_Towary_Kod, Me.DGV_Towary_JMsurowca, Me.DGV_Towary_Nazwa, Me.DGV_Towary_Ilosc, Me.DGV_Towary_Cena, Me.DGV_Towary_Wartosc, Me.DGV_Towary_IloscRW})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Towary.EnableHeadersVisualStyles = False
        Me.DGV_Towary.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Towary.Location = New System.Drawing.Point(8, 288)
        Me.DGV_Towary.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.DGV_Towary.MultiSelect = False
        Me.DGV_Towary.Name = "DGV_Towary"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Towary.RowHeadersVisible = False
        Me.DGV_Towary.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Towary.RowTemplate.Height = 26
        Me.DGV_Towary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Towary.Size = New System.Drawing.Size(877, 337)
        Me.DGV_Towary.TabIndex = 82
        Me.DGV_Towary.TabStop = False
        '
        'DGV_Towary_id
        '
        Me.DGV_Towary_id.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Towary_id.HeaderText = "ID"
        Me.DGV_Towary_id.Name = "DGV_Towary_id"
        Me.DGV_Towary_id.ReadOnly = True
        Me.DGV_Towary_id.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Lp."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 49
        '
        'DGV_Towary_Kod
        '
        Me.DGV_Towary_Kod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Kod.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Towary_Kod.HeaderText = "Indeks"
        Me.DGV_Towary_Kod.Name = "DGV_Towary_Kod"
        Me.DGV_Towary_Kod.ReadOnly = True
        Me.DGV_Towary_Kod.Width = 69
        '
        'DGV_Towary_JMsurowca
        '
        Me.DGV_Towary_JMsurowca.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_JMsurowca.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Towary_JMsurowca.HeaderText = "J.M."
        Me.DGV_Towary_JMsurowca.Name = "DGV_Towary_JMsurowca"
        Me.DGV_Towary_JMsurowca.ReadOnly = True
        Me.DGV_Towary_JMsurowca.Width = 55
        '
        'DGV_Towary_Nazwa
        '
        Me.DGV_Towary_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary_Nazwa.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_Towary_Nazwa.HeaderText = "Nazwa"
        Me.DGV_Towary_Nazwa.Name = "DGV_Towary_Nazwa"
        Me.DGV_Towary_Nazwa.ReadOnly = True
        '
        'DGV_Towary_Ilosc
        '
        Me.DGV_Towary_Ilosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N3"
        DataGridViewCellStyle8.NullValue = Nothing
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Ilosc.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_Towary_Ilosc.HeaderText = "Ilość"
        Me.DGV_Towary_Ilosc.Name = "DGV_Towary_Ilosc"
        Me.DGV_Towary_Ilosc.ReadOnly = True
        Me.DGV_Towary_Ilosc.Width = 58
        '
        'DGV_Towary_Cena
        '
        Me.DGV_Towary_Cena.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N4"
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Cena.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_Towary_Cena.HeaderText = "Cena"
        Me.DGV_Towary_Cena.Name = "DGV_Towary_Cena"
        Me.DGV_Towary_Cena.ReadOnly = True
        Me.DGV_Towary_Cena.Width = 60
        '
        'DGV_Towary_Wartosc
        '
        Me.DGV_Towary_Wartosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_Wartosc.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_Towary_Wartosc.HeaderText = "Wartość"
        Me.DGV_Towary_Wartosc.Name = "DGV_Towary_Wartosc"
        Me.DGV_Towary_Wartosc.ReadOnly = True
        Me.DGV_Towary_Wartosc.Width = 78
        '
        'DGV_Towary_IloscRW
        '
        Me.DGV_Towary_IloscRW.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Towary_IloscRW.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGV_Towary_IloscRW.HeaderText = "Ilość aktualna"
        Me.DGV_Towary_IloscRW.Name = "DGV_Towary_IloscRW"
        Me.DGV_Towary_IloscRW.ReadOnly = True
        Me.DGV_Towary_IloscRW.Width = 102
        '
        'Panel_ALL
        '
        Me.Panel_ALL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_ALL.BackColor = System.Drawing.Color.Transparent
        Me.Panel_ALL.Controls.Add(Me.Label15)
        Me.Panel_ALL.Controls.Add(Me.Label_Wartosc_Dok)
        Me.Panel_ALL.Controls.Add(Me.GroupBox3)
        Me.Panel_ALL.Controls.Add(Me.DGV_Towary)
        Me.Panel_ALL.Controls.Add(Me.GroupBox2)
        Me.Panel_ALL.Location = New System.Drawing.Point(4, 27)
        Me.Panel_ALL.Name = "Panel_ALL"
        Me.Panel_ALL.Size = New System.Drawing.Size(896, 651)
        Me.Panel_ALL.TabIndex = 105
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(650, 632)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 138
        Me.Label15.Text = "Wartość"
        '
        'Label_Wartosc_Dok
        '
        Me.Label_Wartosc_Dok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Wartosc_Dok.BackColor = System.Drawing.Color.White
        Me.Label_Wartosc_Dok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Wartosc_Dok.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Wartosc_Dok.Location = New System.Drawing.Point(703, 628)
        Me.Label_Wartosc_Dok.Name = "Label_Wartosc_Dok"
        Me.Label_Wartosc_Dok.Size = New System.Drawing.Size(107, 20)
        Me.Label_Wartosc_Dok.TabIndex = 137
        Me.Label_Wartosc_Dok.Text = "0,00"
        Me.Label_Wartosc_Dok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Button_Edytuj)
        Me.GroupBox3.Controls.Add(Me.Button_Kosz)
        Me.GroupBox3.Controls.Add(Me.Label_Nazwa_TWR)
        Me.GroupBox3.Controls.Add(Me.Label_JM)
        Me.GroupBox3.Controls.Add(Me.Label_IloscAKT)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_Wartosc)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_Cena)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_Ilosc)
        Me.GroupBox3.Controls.Add(Me.ComboBox_Indeks)
        Me.GroupBox3.Controls.Add(Me.Button_Dodaj_Pozycje)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 148)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(877, 134)
        Me.GroupBox3.TabIndex = 122
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pozycja dokumentu"
        '
        'Button_Edytuj
        '
        Me.Button_Edytuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Edytuj.BackgroundImage = CType(resources.GetObject("Button_Edytuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Edytuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Edytuj.Enabled = False
        Me.Button_Edytuj.Image = CType(resources.GetObject("Button_Edytuj.Image"), System.Drawing.Image)
        Me.Button_Edytuj.Location = New System.Drawing.Point(771, 81)
        Me.Button_Edytuj.Name = "Button_Edytuj"
        Me.Button_Edytuj.Size = New System.Drawing.Size(47, 47)
        Me.Button_Edytuj.TabIndex = 138
        Me.Button_Edytuj.TabStop = False
        Me.Button_Edytuj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Edytuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Edytuj.UseVisualStyleBackColor = True
        '
        'Button_Kosz
        '
        Me.Button_Kosz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Kosz.BackgroundImage = CType(resources.GetObject("Button_Kosz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Kosz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Kosz.Enabled = False
        Me.Button_Kosz.Image = CType(resources.GetObject("Button_Kosz.Image"), System.Drawing.Image)
        Me.Button_Kosz.Location = New System.Drawing.Point(824, 81)
        Me.Button_Kosz.Name = "Button_Kosz"
        Me.Button_Kosz.Size = New System.Drawing.Size(47, 47)
        Me.Button_Kosz.TabIndex = 137
        Me.Button_Kosz.TabStop = False
        Me.Button_Kosz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Kosz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Kosz.UseVisualStyleBackColor = True
        '
        'Label_Nazwa_TWR
        '
        Me.Label_Nazwa_TWR.BackColor = System.Drawing.Color.White
        Me.Label_Nazwa_TWR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Nazwa_TWR.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Nazwa_TWR.Location = New System.Drawing.Point(23, 90)
        Me.Label_Nazwa_TWR.Name = "Label_Nazwa_TWR"
        Me.Label_Nazwa_TWR.Size = New System.Drawing.Size(274, 38)
        Me.Label_Nazwa_TWR.TabIndex = 136
        Me.Label_Nazwa_TWR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_JM
        '
        Me.Label_JM.BackColor = System.Drawing.Color.White
        Me.Label_JM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_JM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_JM.Location = New System.Drawing.Point(324, 89)
        Me.Label_JM.Name = "Label_JM"
        Me.Label_JM.Size = New System.Drawing.Size(91, 20)
        Me.Label_JM.TabIndex = 135
        Me.Label_JM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_IloscAKT
        '
        Me.Label_IloscAKT.BackColor = System.Drawing.Color.White
        Me.Label_IloscAKT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_IloscAKT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_IloscAKT.Location = New System.Drawing.Point(435, 89)
        Me.Label_IloscAKT.Name = "Label_IloscAKT"
        Me.Label_IloscAKT.Size = New System.Drawing.Size(144, 20)
        Me.Label_IloscAKT.TabIndex = 134
        Me.Label_IloscAKT.Text = "0,00"
        Me.Label_IloscAKT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(432, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 133
        Me.Label14.Text = "Ilość aktualna"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(321, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "J.M."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Nazwa"
        '
        'NumericUpDown_Wartosc
        '
        Me.NumericUpDown_Wartosc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Wartosc.DecimalPlaces = 2
        Me.NumericUpDown_Wartosc.Enabled = False
        Me.NumericUpDown_Wartosc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Wartosc.Location = New System.Drawing.Point(573, 43)
        Me.NumericUpDown_Wartosc.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.NumericUpDown_Wartosc.Name = "NumericUpDown_Wartosc"
        Me.NumericUpDown_Wartosc.Size = New System.Drawing.Size(109, 22)
        Me.NumericUpDown_Wartosc.TabIndex = 11
        Me.NumericUpDown_Wartosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cena
        '
        Me.NumericUpDown_Cena.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Cena.DecimalPlaces = 4
        Me.NumericUpDown_Cena.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Cena.Location = New System.Drawing.Point(435, 43)
        Me.NumericUpDown_Cena.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.NumericUpDown_Cena.Name = "NumericUpDown_Cena"
        Me.NumericUpDown_Cena.Size = New System.Drawing.Size(117, 22)
        Me.NumericUpDown_Cena.TabIndex = 10
        Me.NumericUpDown_Cena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Ilosc
        '
        Me.NumericUpDown_Ilosc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Ilosc.DecimalPlaces = 3
        Me.NumericUpDown_Ilosc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Ilosc.Location = New System.Drawing.Point(324, 42)
        Me.NumericUpDown_Ilosc.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.NumericUpDown_Ilosc.Name = "NumericUpDown_Ilosc"
        Me.NumericUpDown_Ilosc.Size = New System.Drawing.Size(91, 22)
        Me.NumericUpDown_Ilosc.TabIndex = 9
        Me.NumericUpDown_Ilosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox_Indeks
        '
        Me.ComboBox_Indeks.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox_Indeks.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ComboBox_Indeks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Indeks.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ComboBox_Indeks.FormattingEnabled = True
        Me.ComboBox_Indeks.Location = New System.Drawing.Point(23, 42)
        Me.ComboBox_Indeks.Name = "ComboBox_Indeks"
        Me.ComboBox_Indeks.Size = New System.Drawing.Size(274, 28)
        Me.ComboBox_Indeks.TabIndex = 8
        '
        'Button_Dodaj_Pozycje
        '
        Me.Button_Dodaj_Pozycje.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Dodaj_Pozycje.BackgroundImage = CType(resources.GetObject("Button_Dodaj_Pozycje.BackgroundImage"), System.Drawing.Image)
        Me.Button_Dodaj_Pozycje.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Dodaj_Pozycje.Image = CType(resources.GetObject("Button_Dodaj_Pozycje.Image"), System.Drawing.Image)
        Me.Button_Dodaj_Pozycje.Location = New System.Drawing.Point(707, 19)
        Me.Button_Dodaj_Pozycje.Name = "Button_Dodaj_Pozycje"
        Me.Button_Dodaj_Pozycje.Size = New System.Drawing.Size(164, 59)
        Me.Button_Dodaj_Pozycje.TabIndex = 12
        Me.Button_Dodaj_Pozycje.TabStop = False
        Me.Button_Dodaj_Pozycje.Text = "(F2) Zapisz pozycję" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "i dodaj kolejną"
        Me.Button_Dodaj_Pozycje.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Dodaj_Pozycje.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Dodaj_Pozycje.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(570, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 119
        Me.Label13.Text = "Wartość"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(432, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 118
        Me.Label12.Text = "Cena"
        '
        'CheckBox1
        '
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Location = New System.Drawing.Point(633, 81)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(123, 47)
        Me.CheckBox1.TabIndex = 120
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Automatycznie dodaj nową pozycję po TAB na cenie"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(321, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "Ilość"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 116
        Me.Label10.Text = "Indeks"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TextBox_NrDok)
        Me.GroupBox2.Controls.Add(Me.TextBox_Zlecenie)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Magazyn)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Konto)
        Me.GroupBox2.Controls.Add(Me.ComboBox_KNT)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Dokument)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Button_Zapisz)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.DTP_Data)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(877, 134)
        Me.GroupBox2.TabIndex = 121
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dokument"
        '
        'TextBox_NrDok
        '
        Me.TextBox_NrDok.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_NrDok.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_NrDok.Location = New System.Drawing.Point(269, 41)
        Me.TextBox_NrDok.Name = "TextBox_NrDok"
        Me.TextBox_NrDok.Size = New System.Drawing.Size(91, 19)
        Me.TextBox_NrDok.TabIndex = 3
        '
        'TextBox_Zlecenie
        '
        Me.TextBox_Zlecenie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Zlecenie.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Zlecenie.Location = New System.Drawing.Point(390, 92)
        Me.TextBox_Zlecenie.Name = "TextBox_Zlecenie"
        Me.TextBox_Zlecenie.Size = New System.Drawing.Size(172, 19)
        Me.TextBox_Zlecenie.TabIndex = 7
        '
        'ComboBox_Magazyn
        '
        Me.ComboBox_Magazyn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox_Magazyn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_Magazyn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Magazyn.FormattingEnabled = True
        Me.ComboBox_Magazyn.Location = New System.Drawing.Point(23, 92)
        Me.ComboBox_Magazyn.Name = "ComboBox_Magazyn"
        Me.ComboBox_Magazyn.Size = New System.Drawing.Size(144, 21)
        Me.ComboBox_Magazyn.TabIndex = 5
        '
        'ComboBox_Konto
        '
        Me.ComboBox_Konto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox_Konto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_Konto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Konto.FormattingEnabled = True
        Me.ComboBox_Konto.Location = New System.Drawing.Point(195, 92)
        Me.ComboBox_Konto.Name = "ComboBox_Konto"
        Me.ComboBox_Konto.Size = New System.Drawing.Size(165, 21)
        Me.ComboBox_Konto.TabIndex = 6
        '
        'ComboBox_KNT
        '
        Me.ComboBox_KNT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox_KNT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_KNT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_KNT.FormattingEnabled = True
        Me.ComboBox_KNT.Location = New System.Drawing.Point(390, 41)
        Me.ComboBox_KNT.Name = "ComboBox_KNT"
        Me.ComboBox_KNT.Size = New System.Drawing.Size(274, 21)
        Me.ComboBox_KNT.TabIndex = 4
        '
        'ComboBox_Dokument
        '
        Me.ComboBox_Dokument.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox_Dokument.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_Dokument.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Dokument.FormattingEnabled = True
        Me.ComboBox_Dokument.Location = New System.Drawing.Point(138, 42)
        Me.ComboBox_Dokument.Name = "ComboBox_Dokument"
        Me.ComboBox_Dokument.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox_Dokument.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(387, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Kontrahent"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(266, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 109
        Me.Label5.Text = "Numer dokumentu"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(135, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Rodzaj dokumentu"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(192, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 115
        Me.Label9.Text = "Konto"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(387, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 114
        Me.Label8.Text = "Zlecenie"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 105
        Me.Label3.Text = "Data operacji"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 113
        Me.Label7.Text = "Magazyn"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 716)
        Me.Controls.Add(Me.Panel_ALL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(914, 730)
        Me.MinimumSize = New System.Drawing.Size(914, 730)
        Me.Name = "Form1"
        Me.Text = "JK_OPT_SzybkieDokumenty"
        Me.Controls.SetChildIndex(Me.Panel_ALL, 0)
        CType(Me.DGV_Towary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ALL.ResumeLayout(False)
        Me.Panel_ALL.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDown_Wartosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Cena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Ilosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DTP_Data As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Public WithEvents DGV_Towary As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_ALL As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label_Nazwa_TWR As Label
    Friend WithEvents Label_JM As Label
    Friend WithEvents Label_IloscAKT As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents NumericUpDown_Wartosc As NumericUpDown
    Friend WithEvents NumericUpDown_Cena As NumericUpDown
    Friend WithEvents NumericUpDown_Ilosc As NumericUpDown
    Friend WithEvents ComboBox_Indeks As ComboBox
    Friend WithEvents Button_Dodaj_Pozycje As Button
    Friend WithEvents TextBox_Zlecenie As TextBox
    Friend WithEvents ComboBox_Magazyn As ComboBox
    Friend WithEvents ComboBox_Konto As ComboBox
    Friend WithEvents ComboBox_KNT As ComboBox
    Friend WithEvents ComboBox_Dokument As ComboBox
    Friend WithEvents TextBox_NrDok As TextBox
    Friend WithEvents Label_Wartosc_Dok As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Button_Edytuj As System.Windows.Forms.Button
    Friend WithEvents Button_Kosz As System.Windows.Forms.Button
    Friend WithEvents DGV_Towary_id As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Kod As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_JMsurowca As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Nazwa As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Ilosc As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Cena As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_Wartosc As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Towary_IloscRW As DataGridViewTextBoxColumn
End Class
