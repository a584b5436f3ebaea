<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Nazwa = New System.Windows.Forms.TextBox()
        Me.TextBox_EAN = New System.Windows.Forms.TextBox()
        Me.TreeView_Grupy = New System.Windows.Forms.TreeView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Button_GenerujEAN = New System.Windows.Forms.Button()
        Me.TextBox_Kod = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_JM = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox_PrzeliczCene = New System.Windows.Forms.CheckBox()
        Me.TextBox_NrKatalogowy = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_KodUDostawcy = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox_FormatCalkowity = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox_StawkaVAT = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox_KNT = New System.Windows.Forms.ComboBox()
        Me.CheckBox_MPP = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_Cena = New System.Windows.Forms.NumericUpDown()
        CType(Me.NumericUpDown_Cena, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(132, 132)
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = CType(resources.GetObject("Button_Zamknij.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Zamknij.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Zamknij.Image = CType(resources.GetObject("Button_Zamknij.Image"), System.Drawing.Image)
        Me.Button_Zamknij.Location = New System.Drawing.Point(672, 456)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(98, 42)
        Me.Button_Zamknij.TabIndex = 114
        Me.Button_Zamknij.Text = "Zamknij"
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(23, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 107
        Me.Label7.Text = "Nazwa:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(23, 157)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "EAN:"
        '
        'TextBox_Nazwa
        '
        Me.TextBox_Nazwa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Nazwa.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Nazwa.Location = New System.Drawing.Point(26, 95)
        Me.TextBox_Nazwa.Multiline = True
        Me.TextBox_Nazwa.Name = "TextBox_Nazwa"
        Me.TextBox_Nazwa.Size = New System.Drawing.Size(341, 59)
        Me.TextBox_Nazwa.TabIndex = 2
        '
        'TextBox_EAN
        '
        Me.TextBox_EAN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_EAN.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_EAN.Location = New System.Drawing.Point(26, 173)
        Me.TextBox_EAN.Name = "TextBox_EAN"
        Me.TextBox_EAN.Size = New System.Drawing.Size(237, 19)
        Me.TextBox_EAN.TabIndex = 3
        '
        'TreeView_Grupy
        '
        Me.TreeView_Grupy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView_Grupy.BackColor = System.Drawing.Color.White
        Me.TreeView_Grupy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_Grupy.HideSelection = False
        Me.TreeView_Grupy.Location = New System.Drawing.Point(392, 46)
        Me.TreeView_Grupy.Name = "TreeView_Grupy"
        Me.TreeView_Grupy.Size = New System.Drawing.Size(378, 404)
        Me.TreeView_Grupy.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(389, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 112
        Me.Label2.Text = "Grupa towarowa:"
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackgroundImage = CType(resources.GetObject("Button_Zapisz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Zapisz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Zapisz.Image = CType(resources.GetObject("Button_Zapisz.Image"), System.Drawing.Image)
        Me.Button_Zapisz.Location = New System.Drawing.Point(568, 456)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(98, 42)
        Me.Button_Zapisz.TabIndex = 113
        Me.Button_Zapisz.Text = "Zapisz"
        Me.Button_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'Button_GenerujEAN
        '
        Me.Button_GenerujEAN.BackgroundImage = CType(resources.GetObject("Button_GenerujEAN.BackgroundImage"), System.Drawing.Image)
        Me.Button_GenerujEAN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_GenerujEAN.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_GenerujEAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_GenerujEAN.Image = CType(resources.GetObject("Button_GenerujEAN.Image"), System.Drawing.Image)
        Me.Button_GenerujEAN.Location = New System.Drawing.Point(269, 161)
        Me.Button_GenerujEAN.Name = "Button_GenerujEAN"
        Me.Button_GenerujEAN.Size = New System.Drawing.Size(98, 42)
        Me.Button_GenerujEAN.TabIndex = 4
        Me.Button_GenerujEAN.Text = "Generuj" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "EAN"
        Me.Button_GenerujEAN.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_GenerujEAN.UseVisualStyleBackColor = True
        '
        'TextBox_Kod
        '
        Me.TextBox_Kod.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Kod.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Kod.Location = New System.Drawing.Point(26, 46)
        Me.TextBox_Kod.Multiline = True
        Me.TextBox_Kod.Name = "TextBox_Kod"
        Me.TextBox_Kod.Size = New System.Drawing.Size(341, 20)
        Me.TextBox_Kod.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(23, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 115
        Me.Label3.Text = "Kod towaru:"
        '
        'ComboBox_JM
        '
        Me.ComboBox_JM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_JM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_JM.FormattingEnabled = True
        Me.ComboBox_JM.Location = New System.Drawing.Point(26, 300)
        Me.ComboBox_JM.Name = "ComboBox_JM"
        Me.ComboBox_JM.Size = New System.Drawing.Size(228, 21)
        Me.ComboBox_JM.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(23, 284)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 118
        Me.Label4.Text = "Jednostka miary:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(219, 377)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 119
        Me.Label5.Text = "Cena:"
        '
        'CheckBox_PrzeliczCene
        '
        Me.CheckBox_PrzeliczCene.AutoSize = True
        Me.CheckBox_PrzeliczCene.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_PrzeliczCene.Checked = True
        Me.CheckBox_PrzeliczCene.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_PrzeliczCene.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_PrzeliczCene.Location = New System.Drawing.Point(26, 391)
        Me.CheckBox_PrzeliczCene.Name = "CheckBox_PrzeliczCene"
        Me.CheckBox_PrzeliczCene.Size = New System.Drawing.Size(163, 17)
        Me.CheckBox_PrzeliczCene.TabIndex = 11
        Me.CheckBox_PrzeliczCene.Text = "Przelicz cenę przez jednostkę"
        Me.CheckBox_PrzeliczCene.UseVisualStyleBackColor = False
        '
        'TextBox_NrKatalogowy
        '
        Me.TextBox_NrKatalogowy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_NrKatalogowy.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_NrKatalogowy.Location = New System.Drawing.Point(26, 220)
        Me.TextBox_NrKatalogowy.Name = "TextBox_NrKatalogowy"
        Me.TextBox_NrKatalogowy.Size = New System.Drawing.Size(341, 19)
        Me.TextBox_NrKatalogowy.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(23, 204)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 13)
        Me.Label6.TabIndex = 122
        Me.Label6.Text = "Numer katalogowy:"
        '
        'TextBox_KodUDostawcy
        '
        Me.TextBox_KodUDostawcy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_KodUDostawcy.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KodUDostawcy.Location = New System.Drawing.Point(26, 261)
        Me.TextBox_KodUDostawcy.Name = "TextBox_KodUDostawcy"
        Me.TextBox_KodUDostawcy.Size = New System.Drawing.Size(228, 19)
        Me.TextBox_KodUDostawcy.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(23, 245)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 124
        Me.Label8.Text = "Kod u dostawcy:"
        '
        'CheckBox_FormatCalkowity
        '
        Me.CheckBox_FormatCalkowity.AutoSize = True
        Me.CheckBox_FormatCalkowity.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_FormatCalkowity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_FormatCalkowity.Location = New System.Drawing.Point(260, 302)
        Me.CheckBox_FormatCalkowity.Name = "CheckBox_FormatCalkowity"
        Me.CheckBox_FormatCalkowity.Size = New System.Drawing.Size(104, 17)
        Me.CheckBox_FormatCalkowity.TabIndex = 9
        Me.CheckBox_FormatCalkowity.Text = "Format całkowity"
        Me.CheckBox_FormatCalkowity.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(257, 245)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 128
        Me.Label9.Text = "Stawka VAT:"
        '
        'ComboBox_StawkaVAT
        '
        Me.ComboBox_StawkaVAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_StawkaVAT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_StawkaVAT.FormattingEnabled = True
        Me.ComboBox_StawkaVAT.Location = New System.Drawing.Point(260, 261)
        Me.ComboBox_StawkaVAT.Name = "ComboBox_StawkaVAT"
        Me.ComboBox_StawkaVAT.Size = New System.Drawing.Size(107, 21)
        Me.ComboBox_StawkaVAT.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(25, 415)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 130
        Me.Label10.Text = "Dostawca:"
        '
        'ComboBox_KNT
        '
        Me.ComboBox_KNT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox_KNT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_KNT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_KNT.FormattingEnabled = True
        Me.ComboBox_KNT.Location = New System.Drawing.Point(26, 433)
        Me.ComboBox_KNT.MaxDropDownItems = 25
        Me.ComboBox_KNT.Name = "ComboBox_KNT"
        Me.ComboBox_KNT.Size = New System.Drawing.Size(341, 21)
        Me.ComboBox_KNT.TabIndex = 13
        '
        'CheckBox_MPP
        '
        Me.CheckBox_MPP.AutoSize = True
        Me.CheckBox_MPP.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_MPP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_MPP.Location = New System.Drawing.Point(26, 343)
        Me.CheckBox_MPP.Name = "CheckBox_MPP"
        Me.CheckBox_MPP.Size = New System.Drawing.Size(193, 17)
        Me.CheckBox_MPP.TabIndex = 10
        Me.CheckBox_MPP.Text = "MPP - metoda podzielonej płatności"
        Me.CheckBox_MPP.UseVisualStyleBackColor = False
        '
        'NumericUpDown_Cena
        '
        Me.NumericUpDown_Cena.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Cena.DecimalPlaces = 2
        Me.NumericUpDown_Cena.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Cena.Location = New System.Drawing.Point(222, 393)
        Me.NumericUpDown_Cena.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NumericUpDown_Cena.Name = "NumericUpDown_Cena"
        Me.NumericUpDown_Cena.Size = New System.Drawing.Size(145, 18)
        Me.NumericUpDown_Cena.TabIndex = 131
        Me.NumericUpDown_Cena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 510)
        Me.Controls.Add(Me.NumericUpDown_Cena)
        Me.Controls.Add(Me.CheckBox_MPP)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBox_KNT)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBox_StawkaVAT)
        Me.Controls.Add(Me.CheckBox_FormatCalkowity)
        Me.Controls.Add(Me.TextBox_KodUDostawcy)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox_NrKatalogowy)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CheckBox_PrzeliczCene)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox_JM)
        Me.Controls.Add(Me.TextBox_Kod)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button_GenerujEAN)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TreeView_Grupy)
        Me.Controls.Add(Me.TextBox_EAN)
        Me.Controls.Add(Me.TextBox_Nazwa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form3"
        Me.Text = "Edycja pozycji dokumentu"
        Me.Controls.SetChildIndex(Me.Button_Zamknij, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.TextBox_Nazwa, 0)
        Me.Controls.SetChildIndex(Me.TextBox_EAN, 0)
        Me.Controls.SetChildIndex(Me.TreeView_Grupy, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Button_Zapisz, 0)
        Me.Controls.SetChildIndex(Me.Button_GenerujEAN, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.TextBox_Kod, 0)
        Me.Controls.SetChildIndex(Me.ComboBox_JM, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_PrzeliczCene, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.TextBox_NrKatalogowy, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.TextBox_KodUDostawcy, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_FormatCalkowity, 0)
        Me.Controls.SetChildIndex(Me.ComboBox_StawkaVAT, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.ComboBox_KNT, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.CheckBox_MPP, 0)
        Me.Controls.SetChildIndex(Me.NumericUpDown_Cena, 0)
        CType(Me.NumericUpDown_Cena, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button_Zamknij As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TreeView_Grupy As TreeView
    Friend WithEvents Label2 As Label
    Friend WithEvents Button_Zapisz As Button
    Public WithEvents TextBox_Nazwa As TextBox
    Public WithEvents TextBox_EAN As TextBox
    Friend WithEvents Button_GenerujEAN As Button
    Public WithEvents TextBox_Kod As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Public WithEvents ComboBox_JM As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CheckBox_PrzeliczCene As CheckBox
    Public WithEvents TextBox_NrKatalogowy As TextBox
    Friend WithEvents Label6 As Label
    Public WithEvents TextBox_KodUDostawcy As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents CheckBox_FormatCalkowity As CheckBox
    Friend WithEvents Label9 As Label
    Public WithEvents ComboBox_StawkaVAT As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ComboBox_KNT As ComboBox
    Friend WithEvents CheckBox_MPP As CheckBox
    Friend WithEvents NumericUpDown_Cena As NumericUpDown
End Class
