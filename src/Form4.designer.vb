<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_Nazwa = New System.Windows.Forms.TextBox()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.TextBox_Kod = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Ilosc = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Cena = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Wartosc = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_Ilosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Cena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Wartosc, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Button_Zamknij.Location = New System.Drawing.Point(280, 253)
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
        'TextBox_Nazwa
        '
        Me.TextBox_Nazwa.BackColor = System.Drawing.Color.White
        Me.TextBox_Nazwa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Nazwa.Enabled = False
        Me.TextBox_Nazwa.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Nazwa.Location = New System.Drawing.Point(26, 95)
        Me.TextBox_Nazwa.Multiline = True
        Me.TextBox_Nazwa.Name = "TextBox_Nazwa"
        Me.TextBox_Nazwa.ReadOnly = True
        Me.TextBox_Nazwa.Size = New System.Drawing.Size(341, 59)
        Me.TextBox_Nazwa.TabIndex = 2
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackgroundImage = CType(resources.GetObject("Button_Zapisz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button_Zapisz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Zapisz.Image = CType(resources.GetObject("Button_Zapisz.Image"), System.Drawing.Image)
        Me.Button_Zapisz.Location = New System.Drawing.Point(176, 253)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(98, 42)
        Me.Button_Zapisz.TabIndex = 113
        Me.Button_Zapisz.Text = "Zapisz"
        Me.Button_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'TextBox_Kod
        '
        Me.TextBox_Kod.BackColor = System.Drawing.Color.White
        Me.TextBox_Kod.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Kod.Enabled = False
        Me.TextBox_Kod.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Kod.Location = New System.Drawing.Point(26, 46)
        Me.TextBox_Kod.Multiline = True
        Me.TextBox_Kod.Name = "TextBox_Kod"
        Me.TextBox_Kod.ReadOnly = True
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 119
        Me.Label5.Text = "Ilość:"
        '
        'NumericUpDown_Ilosc
        '
        Me.NumericUpDown_Ilosc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Ilosc.DecimalPlaces = 3
        Me.NumericUpDown_Ilosc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Ilosc.Location = New System.Drawing.Point(26, 200)
        Me.NumericUpDown_Ilosc.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NumericUpDown_Ilosc.Name = "NumericUpDown_Ilosc"
        Me.NumericUpDown_Ilosc.Size = New System.Drawing.Size(99, 18)
        Me.NumericUpDown_Ilosc.TabIndex = 131
        Me.NumericUpDown_Ilosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cena
        '
        Me.NumericUpDown_Cena.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Cena.DecimalPlaces = 4
        Me.NumericUpDown_Cena.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Cena.Location = New System.Drawing.Point(149, 200)
        Me.NumericUpDown_Cena.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NumericUpDown_Cena.Name = "NumericUpDown_Cena"
        Me.NumericUpDown_Cena.Size = New System.Drawing.Size(99, 18)
        Me.NumericUpDown_Cena.TabIndex = 133
        Me.NumericUpDown_Cena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(146, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "Cena:"
        '
        'NumericUpDown_Wartosc
        '
        Me.NumericUpDown_Wartosc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Wartosc.DecimalPlaces = 2
        Me.NumericUpDown_Wartosc.Enabled = False
        Me.NumericUpDown_Wartosc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_Wartosc.Location = New System.Drawing.Point(268, 200)
        Me.NumericUpDown_Wartosc.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NumericUpDown_Wartosc.Name = "NumericUpDown_Wartosc"
        Me.NumericUpDown_Wartosc.Size = New System.Drawing.Size(99, 18)
        Me.NumericUpDown_Wartosc.TabIndex = 135
        Me.NumericUpDown_Wartosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(265, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 134
        Me.Label4.Text = "Wartość:"
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 307)
        Me.Controls.Add(Me.NumericUpDown_Wartosc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown_Cena)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDown_Ilosc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_Kod)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.TextBox_Nazwa)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form4"
        Me.Text = "Edycja pozycji dokumentu"
        Me.Controls.SetChildIndex(Me.Button_Zamknij, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.TextBox_Nazwa, 0)
        Me.Controls.SetChildIndex(Me.Button_Zapisz, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.TextBox_Kod, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.NumericUpDown_Ilosc, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.NumericUpDown_Cena, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.NumericUpDown_Wartosc, 0)
        CType(Me.NumericUpDown_Ilosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Cena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Wartosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Public WithEvents TextBox_Nazwa As System.Windows.Forms.TextBox
    Public WithEvents TextBox_Kod As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Ilosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_Cena As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Wartosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
