<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SecondaryForm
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
        Me.gb4 = New System.Windows.Forms.GroupBox()
        Me.rbFreeze = New System.Windows.Forms.RadioButton()
        Me.rbCycle = New System.Windows.Forms.RadioButton()
        Me.gb5 = New System.Windows.Forms.GroupBox()
        Me.rbROM = New System.Windows.Forms.RadioButton()
        Me.rbRAM = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gb5a = New System.Windows.Forms.GroupBox()
        Me.rbStep1 = New System.Windows.Forms.RadioButton()
        Me.rbStep10 = New System.Windows.Forms.RadioButton()
        Me.rbStep100 = New System.Windows.Forms.RadioButton()
        Me.rbStep1000 = New System.Windows.Forms.RadioButton()
        Me.rbStep10000 = New System.Windows.Forms.RadioButton()
        Me.rbStep100000 = New System.Windows.Forms.RadioButton()
        Me.gb4.SuspendLayout()
        Me.gb5.SuspendLayout()
        Me.gb5a.SuspendLayout()
        Me.SuspendLayout()
        '
        'gb4
        '
        Me.gb4.Controls.Add(Me.rbFreeze)
        Me.gb4.Controls.Add(Me.rbCycle)
        Me.gb4.Location = New System.Drawing.Point(12, 12)
        Me.gb4.Name = "gb4"
        Me.gb4.Size = New System.Drawing.Size(397, 100)
        Me.gb4.TabIndex = 0
        Me.gb4.TabStop = False
        Me.gb4.Text = "Метод преобразования при увеличении/уменьшении"
        '
        'rbFreeze
        '
        Me.rbFreeze.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbFreeze.Location = New System.Drawing.Point(6, 58)
        Me.rbFreeze.Name = "rbFreeze"
        Me.rbFreeze.Size = New System.Drawing.Size(389, 31)
        Me.rbFreeze.TabIndex = 1
        Me.rbFreeze.TabStop = True
        Me.rbFreeze.Text = "Замораживать на концах (после достижения границы диапазона значения байт остаютс" & _
            "я неизменными, равными данной границе)"
        Me.rbFreeze.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbFreeze.UseVisualStyleBackColor = True
        '
        'rbCycle
        '
        Me.rbCycle.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbCycle.Location = New System.Drawing.Point(6, 19)
        Me.rbCycle.Name = "rbCycle"
        Me.rbCycle.Size = New System.Drawing.Size(389, 33)
        Me.rbCycle.TabIndex = 0
        Me.rbCycle.TabStop = True
        Me.rbCycle.Text = "Циклически (после достижения указанной границы диапазона значения байт переносят" & _
            "ся на другой конец, т.е. двигаются по кругу)"
        Me.rbCycle.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbCycle.UseVisualStyleBackColor = True
        '
        'gb5
        '
        Me.gb5.Controls.Add(Me.rbROM)
        Me.gb5.Controls.Add(Me.rbRAM)
        Me.gb5.Location = New System.Drawing.Point(12, 127)
        Me.gb5.Name = "gb5"
        Me.gb5.Size = New System.Drawing.Size(397, 112)
        Me.gb5.TabIndex = 1
        Me.gb5.TabStop = False
        Me.gb5.Text = "Источник исходных данных"
        '
        'rbROM
        '
        Me.rbROM.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbROM.Location = New System.Drawing.Point(6, 68)
        Me.rbROM.Name = "rbROM"
        Me.rbROM.Size = New System.Drawing.Size(389, 32)
        Me.rbROM.TabIndex = 1
        Me.rbROM.TabStop = True
        Me.rbROM.Text = "Файл на диске (принимаются в расчёт все изменения, произошедшие в файле после ег" & _
            "о загрузи в данную программу)"
        Me.rbROM.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbROM.UseVisualStyleBackColor = True
        '
        'rbRAM
        '
        Me.rbRAM.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbRAM.Location = New System.Drawing.Point(6, 19)
        Me.rbRAM.Name = "rbRAM"
        Me.rbRAM.Size = New System.Drawing.Size(389, 43)
        Me.rbRAM.TabIndex = 0
        Me.rbRAM.TabStop = True
        Me.rbRAM.Text = "Копия файла в ОЗУ (копия файла, создаваемая данной программой в момент загрузки в " & _
            "него исследуемого файла, в том числе используется для его последующего восстано" & _
            "вления)"
        Me.rbRAM.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbRAM.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(251, 316)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "Принять"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(332, 316)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Отмена"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'gb5a
        '
        Me.gb5a.Controls.Add(Me.rbStep100000)
        Me.gb5a.Controls.Add(Me.rbStep10000)
        Me.gb5a.Controls.Add(Me.rbStep1000)
        Me.gb5a.Controls.Add(Me.rbStep100)
        Me.gb5a.Controls.Add(Me.rbStep10)
        Me.gb5a.Controls.Add(Me.rbStep1)
        Me.gb5a.Location = New System.Drawing.Point(12, 245)
        Me.gb5a.Name = "gb5a"
        Me.gb5a.Size = New System.Drawing.Size(395, 65)
        Me.gb5a.TabIndex = 2
        Me.gb5a.TabStop = False
        Me.gb5a.Text = "Шаг увеличения/уменьшения значений адресов"
        '
        'rbStep1
        '
        Me.rbStep1.Location = New System.Drawing.Point(6, 19)
        Me.rbStep1.Name = "rbStep1"
        Me.rbStep1.Size = New System.Drawing.Size(100, 17)
        Me.rbStep1.TabIndex = 0
        Me.rbStep1.TabStop = True
        Me.rbStep1.Text = "1 h / 1 d"
        Me.rbStep1.UseVisualStyleBackColor = True
        '
        'rbStep10
        '
        Me.rbStep10.Location = New System.Drawing.Point(6, 42)
        Me.rbStep10.Name = "rbStep10"
        Me.rbStep10.Size = New System.Drawing.Size(100, 17)
        Me.rbStep10.TabIndex = 1
        Me.rbStep10.TabStop = True
        Me.rbStep10.Text = "10 h / 10 d"
        Me.rbStep10.UseVisualStyleBackColor = True
        '
        'rbStep100
        '
        Me.rbStep100.Location = New System.Drawing.Point(116, 19)
        Me.rbStep100.Name = "rbStep100"
        Me.rbStep100.Size = New System.Drawing.Size(130, 17)
        Me.rbStep100.TabIndex = 2
        Me.rbStep100.TabStop = True
        Me.rbStep100.Text = "100 h / 100 d"
        Me.rbStep100.UseVisualStyleBackColor = True
        '
        'rbStep1000
        '
        Me.rbStep1000.Location = New System.Drawing.Point(116, 42)
        Me.rbStep1000.Name = "rbStep1000"
        Me.rbStep1000.Size = New System.Drawing.Size(130, 17)
        Me.rbStep1000.TabIndex = 3
        Me.rbStep1000.TabStop = True
        Me.rbStep1000.Text = "1 000 h / 1 000 d"
        Me.rbStep1000.UseVisualStyleBackColor = True
        '
        'rbStep10000
        '
        Me.rbStep10000.Location = New System.Drawing.Point(256, 19)
        Me.rbStep10000.Name = "rbStep10000"
        Me.rbStep10000.Size = New System.Drawing.Size(132, 17)
        Me.rbStep10000.TabIndex = 4
        Me.rbStep10000.TabStop = True
        Me.rbStep10000.Text = "10 000 h / 10 000 d"
        Me.rbStep10000.UseVisualStyleBackColor = True
        '
        'rbStep100000
        '
        Me.rbStep100000.Location = New System.Drawing.Point(256, 42)
        Me.rbStep100000.Name = "rbStep100000"
        Me.rbStep100000.Size = New System.Drawing.Size(132, 17)
        Me.rbStep100000.TabIndex = 5
        Me.rbStep100000.TabStop = True
        Me.rbStep100000.Text = "100 000 h / 100 000 d"
        Me.rbStep100000.UseVisualStyleBackColor = True
        '
        'SecondaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 351)
        Me.ControlBox = False
        Me.Controls.Add(Me.gb5a)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gb5)
        Me.Controls.Add(Me.gb4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "SecondaryForm"
        Me.ShowInTaskbar = False
        Me.Text = "Дополнительные настройки"
        Me.gb4.ResumeLayout(False)
        Me.gb5.ResumeLayout(False)
        Me.gb5a.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gb4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCycle As System.Windows.Forms.RadioButton
    Friend WithEvents rbFreeze As System.Windows.Forms.RadioButton
    Friend WithEvents gb5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbRAM As System.Windows.Forms.RadioButton
    Friend WithEvents rbROM As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gb5a As System.Windows.Forms.GroupBox
    Friend WithEvents rbStep1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStep100000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStep10000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStep1000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStep100 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStep10 As System.Windows.Forms.RadioButton
End Class
