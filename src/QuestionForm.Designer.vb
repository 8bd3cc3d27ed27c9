<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuestionForm
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbNews = New System.Windows.Forms.Label()
        Me.btnBlue = New System.Windows.Forms.Button()
        Me.btnGreen = New System.Windows.Forms.Button()
        Me.btnRed = New System.Windows.Forms.Button()
        Me.btnGrey = New System.Windows.Forms.Button()
        Me.btnNone = New System.Windows.Forms.Button()
        Me.gb7 = New System.Windows.Forms.GroupBox()
        Me.lb2 = New System.Windows.Forms.Label()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.num2 = New System.Windows.Forms.NumericUpDown()
        Me.num1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbDec = New System.Windows.Forms.RadioButton()
        Me.rbHex = New System.Windows.Forms.RadioButton()
        Me.rb4 = New System.Windows.Forms.RadioButton()
        Me.rb3 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chb1 = New System.Windows.Forms.CheckBox()
        Me.btnYellow = New System.Windows.Forms.Button()
        Me.gb6 = New System.Windows.Forms.GroupBox()
        Me.gb7.SuspendLayout()
        CType(Me.num2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.gb6.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbNews
        '
        Me.lbNews.Location = New System.Drawing.Point(12, 9)
        Me.lbNews.Name = "lbNews"
        Me.lbNews.Size = New System.Drawing.Size(431, 53)
        Me.lbNews.TabIndex = 4
        '
        'btnBlue
        '
        Me.btnBlue.BackColor = System.Drawing.Color.DodgerBlue
        Me.btnBlue.Location = New System.Drawing.Point(5, 43)
        Me.btnBlue.Name = "btnBlue"
        Me.btnBlue.Size = New System.Drawing.Size(184, 37)
        Me.btnBlue.TabIndex = 0
        Me.btnBlue.Text = "Искомые данные исказились"
        Me.btnBlue.UseVisualStyleBackColor = False
        '
        'btnGreen
        '
        Me.btnGreen.BackColor = System.Drawing.Color.Lime
        Me.btnGreen.Location = New System.Drawing.Point(5, 83)
        Me.btnGreen.Name = "btnGreen"
        Me.btnGreen.Size = New System.Drawing.Size(184, 37)
        Me.btnGreen.TabIndex = 1
        Me.btnGreen.Text = "Искомые данные не проявились"
        Me.btnGreen.UseVisualStyleBackColor = False
        '
        'btnRed
        '
        Me.btnRed.BackColor = System.Drawing.Color.Red
        Me.btnRed.Location = New System.Drawing.Point(5, 123)
        Me.btnRed.Name = "btnRed"
        Me.btnRed.Size = New System.Drawing.Size(184, 37)
        Me.btnRed.TabIndex = 2
        Me.btnRed.Text = "Работа файла парализована"
        Me.btnRed.UseVisualStyleBackColor = False
        '
        'btnGrey
        '
        Me.btnGrey.BackColor = System.Drawing.Color.Gray
        Me.btnGrey.Location = New System.Drawing.Point(5, 212)
        Me.btnGrey.Name = "btnGrey"
        Me.btnGrey.Size = New System.Drawing.Size(184, 37)
        Me.btnGrey.TabIndex = 4
        Me.btnGrey.Text = "Что-то неясное," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "затрудняюсь сказать"
        Me.btnGrey.UseVisualStyleBackColor = False
        '
        'btnNone
        '
        Me.btnNone.Location = New System.Drawing.Point(5, 252)
        Me.btnNone.Name = "btnNone"
        Me.btnNone.Size = New System.Drawing.Size(184, 37)
        Me.btnNone.TabIndex = 5
        Me.btnNone.Text = "Не вносить изменений в диаграмму"
        Me.btnNone.UseVisualStyleBackColor = True
        '
        'gb7
        '
        Me.gb7.Controls.Add(Me.lb2)
        Me.gb7.Controls.Add(Me.lb1)
        Me.gb7.Controls.Add(Me.num2)
        Me.gb7.Controls.Add(Me.num1)
        Me.gb7.Controls.Add(Me.Panel1)
        Me.gb7.Controls.Add(Me.rb4)
        Me.gb7.Controls.Add(Me.rb3)
        Me.gb7.Controls.Add(Me.rb2)
        Me.gb7.Controls.Add(Me.rb1)
        Me.gb7.Location = New System.Drawing.Point(212, 197)
        Me.gb7.Name = "gb7"
        Me.gb7.Size = New System.Drawing.Size(230, 113)
        Me.gb7.TabIndex = 2
        Me.gb7.TabStop = False
        Me.gb7.Text = "Внести изменения в поля ввода адреса"
        '
        'lb2
        '
        Me.lb2.Location = New System.Drawing.Point(211, 44)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(13, 13)
        Me.lb2.TabIndex = 8
        Me.lb2.Text = "d"
        '
        'lb1
        '
        Me.lb1.Location = New System.Drawing.Point(211, 21)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(13, 13)
        Me.lb1.TabIndex = 7
        Me.lb1.Text = "d"
        '
        'num2
        '
        Me.num2.Location = New System.Drawing.Point(111, 42)
        Me.num2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num2.Name = "num2"
        Me.num2.Size = New System.Drawing.Size(100, 20)
        Me.num2.TabIndex = 4
        Me.num2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'num1
        '
        Me.num1.Location = New System.Drawing.Point(111, 19)
        Me.num1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num1.Name = "num1"
        Me.num1.Size = New System.Drawing.Size(100, 20)
        Me.num1.TabIndex = 2
        Me.num1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.rbDec)
        Me.Panel1.Controls.Add(Me.rbHex)
        Me.Panel1.Location = New System.Drawing.Point(173, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(53, 42)
        Me.Panel1.TabIndex = 0
        '
        'rbDec
        '
        Me.rbDec.Location = New System.Drawing.Point(2, 20)
        Me.rbDec.Name = "rbDec"
        Me.rbDec.Size = New System.Drawing.Size(45, 17)
        Me.rbDec.TabIndex = 1
        Me.rbDec.Text = "Dec"
        Me.rbDec.UseVisualStyleBackColor = True
        '
        'rbHex
        '
        Me.rbHex.Location = New System.Drawing.Point(2, 1)
        Me.rbHex.Name = "rbHex"
        Me.rbHex.Size = New System.Drawing.Size(44, 17)
        Me.rbHex.TabIndex = 0
        Me.rbHex.Text = "Hex"
        Me.rbHex.UseVisualStyleBackColor = True
        '
        'rb4
        '
        Me.rb4.Location = New System.Drawing.Point(6, 88)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(81, 17)
        Me.rb4.TabIndex = 6
        Me.rb4.Text = "Не трогать"
        Me.rb4.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.Location = New System.Drawing.Point(6, 65)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(73, 17)
        Me.rb3.TabIndex = 5
        Me.rb3.Text = "Обнулить"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.Location = New System.Drawing.Point(6, 42)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(100, 17)
        Me.rb2.TabIndex = 3
        Me.rb2.Text = "Шаг назад на"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.Location = New System.Drawing.Point(6, 19)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(100, 17)
        Me.rb1.TabIndex = 1
        Me.rb1.Text = "Шаг вперёд на"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(209, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(233, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "После закрытия данного окна"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'chb1
        '
        Me.chb1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chb1.Location = New System.Drawing.Point(212, 316)
        Me.chb1.Name = "chb1"
        Me.chb1.Size = New System.Drawing.Size(230, 43)
        Me.chb1.TabIndex = 1
        Me.chb1.Text = "Восстановить изменённый участок" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(до состояния, существовавшег" & _
            "о в момент загрузки файла в программу)"
        Me.chb1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chb1.UseVisualStyleBackColor = True
        '
        'btnYellow
        '
        Me.btnYellow.BackColor = System.Drawing.Color.Yellow
        Me.btnYellow.Location = New System.Drawing.Point(5, 172)
        Me.btnYellow.Name = "btnYellow"
        Me.btnYellow.Size = New System.Drawing.Size(184, 37)
        Me.btnYellow.TabIndex = 3
        Me.btnYellow.Text = "Нужно будет перепроверить с другими настройками"
        Me.btnYellow.UseVisualStyleBackColor = False
        '
        'gb6
        '
        Me.gb6.Controls.Add(Me.btnYellow)
        Me.gb6.Controls.Add(Me.btnNone)
        Me.gb6.Controls.Add(Me.btnGrey)
        Me.gb6.Controls.Add(Me.btnRed)
        Me.gb6.Controls.Add(Me.btnGreen)
        Me.gb6.Controls.Add(Me.btnBlue)
        Me.gb6.Location = New System.Drawing.Point(12, 65)
        Me.gb6.Name = "gb6"
        Me.gb6.Size = New System.Drawing.Size(194, 294)
        Me.gb6.TabIndex = 0
        Me.gb6.TabStop = False
        Me.gb6.Text = "Введите в программу информацию о поведении изменённого файла"
        '
        'QuestionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 371)
        Me.ControlBox = False
        Me.Controls.Add(Me.gb6)
        Me.Controls.Add(Me.chb1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.gb7)
        Me.Controls.Add(Me.lbNews)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "QuestionForm"
        Me.ShowInTaskbar = False
        Me.Text = "Введите информацию для построения диаграммы"
        Me.gb7.ResumeLayout(False)
        CType(Me.num2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.gb6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbNews As System.Windows.Forms.Label
    Friend WithEvents btnBlue As System.Windows.Forms.Button
    Friend WithEvents btnGreen As System.Windows.Forms.Button
    Friend WithEvents btnRed As System.Windows.Forms.Button
    Friend WithEvents btnGrey As System.Windows.Forms.Button
    Friend WithEvents btnNone As System.Windows.Forms.Button
    Friend WithEvents gb7 As System.Windows.Forms.GroupBox
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbDec As System.Windows.Forms.RadioButton
    Friend WithEvents rbHex As System.Windows.Forms.RadioButton
    Friend WithEvents chb1 As System.Windows.Forms.CheckBox
    Friend WithEvents num2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lb2 As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.Label
    Friend WithEvents btnYellow As System.Windows.Forms.Button
    Friend WithEvents gb6 As System.Windows.Forms.GroupBox
End Class
