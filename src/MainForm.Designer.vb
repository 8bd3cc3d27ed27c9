<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Description: Переопределяет метод Dispose формы для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Description: Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Description: Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Description: Для ее изменения используйте конструктор форм Windows Form. 
    'Description: Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label5 = New System.Windows.Forms.Label
        Me.numMinus = New System.Windows.Forms.NumericUpDown
        Me.numPlus = New System.Windows.Forms.NumericUpDown
        Me.numConst = New System.Windows.Forms.NumericUpDown
        Me.lbMinus = New System.Windows.Forms.Label
        Me.rbMinus = New System.Windows.Forms.RadioButton
        Me.lbConst = New System.Windows.Forms.Label
        Me.rbConst = New System.Windows.Forms.RadioButton
        Me.lbPlus = New System.Windows.Forms.Label
        Me.rbPlus = New System.Windows.Forms.RadioButton
        Me.gb1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbThrough = New System.Windows.Forms.Label
        Me.numThrough = New System.Windows.Forms.NumericUpDown
        Me.chbThrough = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.numDecTo = New System.Windows.Forms.NumericUpDown
        Me.numHexTo = New System.Windows.Forms.NumericUpDown
        Me.numDecFrom = New System.Windows.Forms.NumericUpDown
        Me.numHexFrom = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbDec = New System.Windows.Forms.RadioButton
        Me.rbHex = New System.Windows.Forms.RadioButton
        Me.gb2 = New System.Windows.Forms.GroupBox
        Me.lbOnly = New System.Windows.Forms.Label
        Me.numOnly = New System.Windows.Forms.NumericUpDown
        Me.rbOnly = New System.Windows.Forms.RadioButton
        Me.rbRange = New System.Windows.Forms.RadioButton
        Me.rbAll = New System.Windows.Forms.RadioButton
        Me.numWorkEnd = New System.Windows.Forms.NumericUpDown
        Me.numWorkBegin = New System.Windows.Forms.NumericUpDown
        Me.lbWorkEnd = New System.Windows.Forms.Label
        Me.lbWorkBegin = New System.Windows.Forms.Label
        Me.btnPoganka = New System.Windows.Forms.Button
        Me.btnReconstruction = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.msLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.msClose = New System.Windows.Forms.ToolStripMenuItem
        Me.msDiagram = New System.Windows.Forms.ToolStripMenuItem
        Me.msSaveDiag = New System.Windows.Forms.ToolStripMenuItem
        Me.msLoadDiagWith = New System.Windows.Forms.ToolStripMenuItem
        Me.msLoadDiagWithout = New System.Windows.Forms.ToolStripMenuItem
        Me.msMainHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.msSaveTuning = New System.Windows.Forms.ToolStripMenuItem
        Me.msHex = New System.Windows.Forms.ToolStripMenuItem
        Me.msHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.lbReport = New System.Windows.Forms.Label
        Me.btnSecondary = New System.Windows.Forms.Button
        Me.panBasis1 = New System.Windows.Forms.Panel
        Me.panDiag1 = New System.Windows.Forms.Panel
        Me.panDiag2 = New System.Windows.Forms.Panel
        Dim gb3 As System.Windows.Forms.GroupBox
        gb3 = New System.Windows.Forms.GroupBox
        gb3.SuspendLayout()
        CType(Me.numMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numConst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb1.SuspendLayout()
        CType(Me.numThrough, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDecTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHexTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDecFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHexFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb2.SuspendLayout()
        CType(Me.numOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWorkEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWorkBegin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.panBasis1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gb3
        '
        gb3.Controls.Add(Me.Label5)
        gb3.Controls.Add(Me.numMinus)
        gb3.Controls.Add(Me.numPlus)
        gb3.Controls.Add(Me.numConst)
        gb3.Controls.Add(Me.lbMinus)
        gb3.Controls.Add(Me.rbMinus)
        gb3.Controls.Add(Me.lbConst)
        gb3.Controls.Add(Me.rbConst)
        gb3.Controls.Add(Me.lbPlus)
        gb3.Controls.Add(Me.rbPlus)
        gb3.Location = New System.Drawing.Point(12, 225)
        gb3.Name = "gb3"
        gb3.Size = New System.Drawing.Size(367, 90)
        gb3.TabIndex = 2
        gb3.TabStop = False
        gb3.Text = "Заменить на"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(188, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(177, 41)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "(исходные значения и результат" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "будут находиться в границах" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "указанного выше" & _
            " диапазона)"
        '
        'numMinus
        '
        Me.numMinus.Location = New System.Drawing.Point(126, 65)
        Me.numMinus.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numMinus.Name = "numMinus"
        Me.numMinus.Size = New System.Drawing.Size(43, 20)
        Me.numMinus.TabIndex = 8
        Me.numMinus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numPlus
        '
        Me.numPlus.Location = New System.Drawing.Point(121, 42)
        Me.numPlus.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numPlus.Name = "numPlus"
        Me.numPlus.Size = New System.Drawing.Size(43, 20)
        Me.numPlus.TabIndex = 4
        Me.numPlus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numConst
        '
        Me.numConst.Location = New System.Drawing.Point(26, 17)
        Me.numConst.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numConst.Name = "numConst"
        Me.numConst.Size = New System.Drawing.Size(43, 20)
        Me.numConst.TabIndex = 1
        Me.numConst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbMinus
        '
        Me.lbMinus.Location = New System.Drawing.Point(169, 67)
        Me.lbMinus.Name = "lbMinus"
        Me.lbMinus.Size = New System.Drawing.Size(13, 13)
        Me.lbMinus.TabIndex = 9
        Me.lbMinus.Text = "d"
        '
        'rbMinus
        '
        Me.rbMinus.Location = New System.Drawing.Point(6, 65)
        Me.rbMinus.Name = "rbMinus"
        Me.rbMinus.Size = New System.Drawing.Size(114, 17)
        Me.rbMinus.TabIndex = 7
        Me.rbMinus.TabStop = True
        Me.rbMinus.Text = "Уменьшенные на"
        Me.rbMinus.UseVisualStyleBackColor = True
        '
        'lbConst
        '
        Me.lbConst.Location = New System.Drawing.Point(69, 19)
        Me.lbConst.Name = "lbConst"
        Me.lbConst.Size = New System.Drawing.Size(51, 13)
        Me.lbConst.TabIndex = 2
        Me.lbConst.Text = "d  (const)"
        '
        'rbConst
        '
        Me.rbConst.Location = New System.Drawing.Point(6, 19)
        Me.rbConst.Name = "rbConst"
        Me.rbConst.Size = New System.Drawing.Size(14, 13)
        Me.rbConst.TabIndex = 0
        Me.rbConst.TabStop = True
        Me.rbConst.UseVisualStyleBackColor = True
        '
        'lbPlus
        '
        Me.lbPlus.Location = New System.Drawing.Point(164, 44)
        Me.lbPlus.Name = "lbPlus"
        Me.lbPlus.Size = New System.Drawing.Size(13, 13)
        Me.lbPlus.TabIndex = 5
        Me.lbPlus.Text = "d"
        '
        'rbPlus
        '
        Me.rbPlus.Checked = True
        Me.rbPlus.Location = New System.Drawing.Point(6, 42)
        Me.rbPlus.Name = "rbPlus"
        Me.rbPlus.Size = New System.Drawing.Size(109, 17)
        Me.rbPlus.TabIndex = 3
        Me.rbPlus.TabStop = True
        Me.rbPlus.Text = "Увеличенные на"
        Me.rbPlus.UseVisualStyleBackColor = True
        '
        'gb1
        '
        Me.gb1.Controls.Add(Me.Label6)
        Me.gb1.Controls.Add(Me.lbThrough)
        Me.gb1.Controls.Add(Me.numThrough)
        Me.gb1.Controls.Add(Me.chbThrough)
        Me.gb1.Controls.Add(Me.Label12)
        Me.gb1.Controls.Add(Me.Label11)
        Me.gb1.Controls.Add(Me.numDecTo)
        Me.gb1.Controls.Add(Me.numHexTo)
        Me.gb1.Controls.Add(Me.numDecFrom)
        Me.gb1.Controls.Add(Me.numHexFrom)
        Me.gb1.Controls.Add(Me.Label4)
        Me.gb1.Controls.Add(Me.Label3)
        Me.gb1.Controls.Add(Me.rbDec)
        Me.gb1.Controls.Add(Me.rbHex)
        Me.gb1.Enabled = False
        Me.gb1.Location = New System.Drawing.Point(12, 27)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(367, 95)
        Me.gb1.TabIndex = 0
        Me.gb1.TabStop = False
        Me.gb1.Text = "Участок запоганивания"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(302, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "(d)  байтом"
        '
        'lbThrough
        '
        Me.lbThrough.Location = New System.Drawing.Point(278, 73)
        Me.lbThrough.Name = "lbThrough"
        Me.lbThrough.Size = New System.Drawing.Size(26, 13)
        Me.lbThrough.TabIndex = 13
        Me.lbThrough.Text = "-ым"
        '
        'numThrough
        '
        Me.numThrough.Enabled = False
        Me.numThrough.Location = New System.Drawing.Point(211, 71)
        Me.numThrough.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.numThrough.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numThrough.Name = "numThrough"
        Me.numThrough.Size = New System.Drawing.Size(67, 20)
        Me.numThrough.TabIndex = 10
        Me.numThrough.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chbThrough
        '
        Me.chbThrough.Location = New System.Drawing.Point(44, 72)
        Me.chbThrough.Name = "chbThrough"
        Me.chbThrough.Size = New System.Drawing.Size(166, 17)
        Me.chbThrough.TabIndex = 12
        Me.chbThrough.Text = "Работать только с каждым"
        Me.chbThrough.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(299, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "d"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(299, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "h"
        '
        'numDecTo
        '
        Me.numDecTo.Location = New System.Drawing.Point(208, 42)
        Me.numDecTo.Name = "numDecTo"
        Me.numDecTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.numDecTo.Size = New System.Drawing.Size(91, 20)
        Me.numDecTo.TabIndex = 7
        '
        'numHexTo
        '
        Me.numHexTo.Hexadecimal = True
        Me.numHexTo.Location = New System.Drawing.Point(208, 19)
        Me.numHexTo.Name = "numHexTo"
        Me.numHexTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.numHexTo.Size = New System.Drawing.Size(91, 20)
        Me.numHexTo.TabIndex = 2
        '
        'numDecFrom
        '
        Me.numDecFrom.Location = New System.Drawing.Point(77, 42)
        Me.numDecFrom.Name = "numDecFrom"
        Me.numDecFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.numDecFrom.Size = New System.Drawing.Size(91, 20)
        Me.numDecFrom.TabIndex = 6
        '
        'numHexFrom
        '
        Me.numHexFrom.Hexadecimal = True
        Me.numHexFrom.Location = New System.Drawing.Point(77, 19)
        Me.numHexFrom.Name = "numHexFrom"
        Me.numHexFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.numHexFrom.Size = New System.Drawing.Size(91, 20)
        Me.numHexFrom.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(168, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "d   по"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(168, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "h   по"
        '
        'rbDec
        '
        Me.rbDec.Location = New System.Drawing.Point(6, 42)
        Me.rbDec.Name = "rbDec"
        Me.rbDec.Size = New System.Drawing.Size(66, 17)
        Me.rbDec.TabIndex = 5
        Me.rbDec.TabStop = True
        Me.rbDec.Text = "Dec     с"
        Me.rbDec.UseVisualStyleBackColor = True
        '
        'rbHex
        '
        Me.rbHex.Checked = True
        Me.rbHex.Location = New System.Drawing.Point(6, 19)
        Me.rbHex.Name = "rbHex"
        Me.rbHex.Size = New System.Drawing.Size(65, 17)
        Me.rbHex.TabIndex = 0
        Me.rbHex.TabStop = True
        Me.rbHex.Text = "Hex     с"
        Me.rbHex.UseVisualStyleBackColor = True
        '
        'gb2
        '
        Me.gb2.Controls.Add(Me.lbOnly)
        Me.gb2.Controls.Add(Me.numOnly)
        Me.gb2.Controls.Add(Me.rbOnly)
        Me.gb2.Controls.Add(Me.rbRange)
        Me.gb2.Controls.Add(Me.rbAll)
        Me.gb2.Controls.Add(Me.numWorkEnd)
        Me.gb2.Controls.Add(Me.numWorkBegin)
        Me.gb2.Controls.Add(Me.lbWorkEnd)
        Me.gb2.Controls.Add(Me.lbWorkBegin)
        Me.gb2.Location = New System.Drawing.Point(12, 128)
        Me.gb2.Name = "gb2"
        Me.gb2.Size = New System.Drawing.Size(367, 91)
        Me.gb2.TabIndex = 1
        Me.gb2.TabStop = False
        Me.gb2.Text = "диапазон обрабатываемых значений"
        '
        'lbOnly
        '
        Me.lbOnly.Location = New System.Drawing.Point(190, 67)
        Me.lbOnly.Name = "lbOnly"
        Me.lbOnly.Size = New System.Drawing.Size(13, 13)
        Me.lbOnly.TabIndex = 10
        Me.lbOnly.Text = "d"
        '
        'numOnly
        '
        Me.numOnly.Location = New System.Drawing.Point(147, 65)
        Me.numOnly.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numOnly.Name = "numOnly"
        Me.numOnly.Size = New System.Drawing.Size(43, 20)
        Me.numOnly.TabIndex = 7
        Me.numOnly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbOnly
        '
        Me.rbOnly.Location = New System.Drawing.Point(6, 65)
        Me.rbOnly.Name = "rbOnly"
        Me.rbOnly.Size = New System.Drawing.Size(135, 17)
        Me.rbOnly.TabIndex = 6
        Me.rbOnly.Text = "Только со значением"
        Me.rbOnly.UseVisualStyleBackColor = True
        '
        'rbRange
        '
        Me.rbRange.Checked = True
        Me.rbRange.Location = New System.Drawing.Point(6, 42)
        Me.rbRange.Name = "rbRange"
        Me.rbRange.Size = New System.Drawing.Size(109, 17)
        Me.rbRange.TabIndex = 1
        Me.rbRange.TabStop = True
        Me.rbRange.Text = "В диапазоне от"
        Me.rbRange.UseVisualStyleBackColor = True
        '
        'rbAll
        '
        Me.rbAll.Location = New System.Drawing.Point(6, 19)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(78, 17)
        Me.rbAll.TabIndex = 0
        Me.rbAll.Text = "Все байты"
        Me.rbAll.UseVisualStyleBackColor = True
        '
        'numWorkEnd
        '
        Me.numWorkEnd.Location = New System.Drawing.Point(193, 42)
        Me.numWorkEnd.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numWorkEnd.Name = "numWorkEnd"
        Me.numWorkEnd.Size = New System.Drawing.Size(43, 20)
        Me.numWorkEnd.TabIndex = 3
        Me.numWorkEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numWorkBegin
        '
        Me.numWorkBegin.Location = New System.Drawing.Point(115, 42)
        Me.numWorkBegin.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numWorkBegin.Name = "numWorkBegin"
        Me.numWorkBegin.Size = New System.Drawing.Size(43, 20)
        Me.numWorkBegin.TabIndex = 2
        Me.numWorkBegin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbWorkEnd
        '
        Me.lbWorkEnd.Location = New System.Drawing.Point(236, 44)
        Me.lbWorkEnd.Name = "lbWorkEnd"
        Me.lbWorkEnd.Size = New System.Drawing.Size(103, 15)
        Me.lbWorkEnd.TabIndex = 5
        Me.lbWorkEnd.Text = "d  (включительно)"
        '
        'lbWorkBegin
        '
        Me.lbWorkBegin.Location = New System.Drawing.Point(158, 44)
        Me.lbWorkBegin.Name = "lbWorkBegin"
        Me.lbWorkBegin.Size = New System.Drawing.Size(31, 13)
        Me.lbWorkBegin.TabIndex = 4
        Me.lbWorkBegin.Text = "d  до"
        '
        'btnPoganka
        '
        Me.btnPoganka.Enabled = False
        Me.btnPoganka.Location = New System.Drawing.Point(12, 321)
        Me.btnPoganka.Name = "btnPoganka"
        Me.btnPoganka.Size = New System.Drawing.Size(181, 43)
        Me.btnPoganka.TabIndex = 4
        Me.btnPoganka.Text = "&Запоганить участок"
        Me.btnPoganka.UseVisualStyleBackColor = True
        '
        'btnReconstruction
        '
        Me.btnReconstruction.Enabled = False
        Me.btnReconstruction.Location = New System.Drawing.Point(12, 370)
        Me.btnReconstruction.Name = "btnReconstruction"
        Me.btnReconstruction.Size = New System.Drawing.Size(181, 43)
        Me.btnReconstruction.TabIndex = 5
        Me.btnReconstruction.Text = "&Восстановить файл"
        Me.btnReconstruction.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = True
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem, Me.msDiagram, Me.msMainHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(184, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.TabStop = True
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msLoad, Me.msClose})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.ФайлToolStripMenuItem.Text = "&Файл"
        '
        'msLoad
        '
        Me.msLoad.Name = "msLoad"
        Me.msLoad.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.msLoad.Size = New System.Drawing.Size(206, 22)
        Me.msLoad.Text = "&Загрузить файл"
        '
        'msClose
        '
        Me.msClose.Name = "msClose"
        Me.msClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.msClose.Size = New System.Drawing.Size(206, 22)
        Me.msClose.Text = "&Выход"
        '
        'msDiagram
        '
        Me.msDiagram.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSaveDiag, Me.msLoadDiagWith, Me.msLoadDiagWithout})
        Me.msDiagram.Name = "msDiagram"
        Me.msDiagram.Size = New System.Drawing.Size(74, 20)
        Me.msDiagram.Text = "&Диаграмма"
        '
        'msSaveDiag
        '
        Me.msSaveDiag.Enabled = False
        Me.msSaveDiag.Name = "msSaveDiag"
        Me.msSaveDiag.Size = New System.Drawing.Size(253, 22)
        Me.msSaveDiag.Text = "&Сохранить диаграмму"
        '
        'msLoadDiagWith
        '
        Me.msLoadDiagWith.Name = "msLoadDiagWith"
        Me.msLoadDiagWith.Size = New System.Drawing.Size(253, 22)
        Me.msLoadDiagWith.Text = "&Загрузить со смежными данными"
        '
        'msLoadDiagWithout
        '
        Me.msLoadDiagWithout.Name = "msLoadDiagWithout"
        Me.msLoadDiagWithout.Size = New System.Drawing.Size(253, 22)
        Me.msLoadDiagWithout.Text = "З&агрузить только диаграмму"
        '
        'msMainHelp
        '
        Me.msMainHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msSaveTuning, Me.msHex, Me.msHelp})
        Me.msMainHelp.Name = "msMainHelp"
        Me.msMainHelp.Size = New System.Drawing.Size(57, 20)
        Me.msMainHelp.Text = "&Мелочи"
        '
        'msSaveTuning
        '
        Me.msSaveTuning.Name = "msSaveTuning"
        Me.msSaveTuning.Size = New System.Drawing.Size(310, 22)
        Me.msSaveTuning.Text = "&Сделать текущие настройки загружаемыми"
        '
        'msHex
        '
        Me.msHex.CheckOnClick = True
        Me.msHex.Name = "msHex"
        Me.msHex.Size = New System.Drawing.Size(310, 22)
        Me.msHex.Text = "&Значения байт в виде hex"
        '
        'msHelp
        '
        Me.msHelp.Name = "msHelp"
        Me.msHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.msHelp.Size = New System.Drawing.Size(310, 22)
        Me.msHelp.Text = "&О программе"
        '
        'lbReport
        '
        Me.lbReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbReport.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbReport.Location = New System.Drawing.Point(199, 345)
        Me.lbReport.Name = "lbReport"
        Me.lbReport.Size = New System.Drawing.Size(184, 68)
        Me.lbReport.TabIndex = 6
        Me.lbReport.Text = "Программа готова к работе." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Загрузите файл"
        Me.lbReport.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnSecondary
        '
        Me.btnSecondary.Location = New System.Drawing.Point(265, 321)
        Me.btnSecondary.Name = "btnSecondary"
        Me.btnSecondary.Size = New System.Drawing.Size(114, 21)
        Me.btnSecondary.TabIndex = 9
        Me.btnSecondary.Text = "Дополнительно . . ."
        Me.btnSecondary.UseVisualStyleBackColor = True
        '
        'panBasis1
        '
        Me.panBasis1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panBasis1.AutoScroll = True
        Me.panBasis1.BackColor = System.Drawing.Color.White
        Me.panBasis1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panBasis1.Controls.Add(Me.panDiag1)
        Me.panBasis1.Location = New System.Drawing.Point(385, 1)
        Me.panBasis1.Name = "panBasis1"
        Me.panBasis1.Size = New System.Drawing.Size(167, 424)
        Me.panBasis1.TabIndex = 10
        '
        'panDiag1
        '
        Me.panDiag1.BackColor = System.Drawing.Color.White
        Me.panDiag1.Location = New System.Drawing.Point(0, 0)
        Me.panDiag1.Name = "panDiag1"
        Me.panDiag1.Size = New System.Drawing.Size(165, 49)
        Me.panDiag1.TabIndex = 0
        '
        'panDiag2
        '
        Me.panDiag2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panDiag2.BackColor = System.Drawing.Color.White
        Me.panDiag2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDiag2.Location = New System.Drawing.Point(553, 1)
        Me.panDiag2.Name = "panDiag2"
        Me.panDiag2.Size = New System.Drawing.Size(167, 424)
        Me.panDiag2.TabIndex = 1
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 425)
        Me.Controls.Add(Me.panDiag2)
        Me.Controls.Add(Me.panBasis1)
        Me.Controls.Add(Me.btnSecondary)
        Me.Controls.Add(Me.lbReport)
        Me.Controls.Add(Me.btnReconstruction)
        Me.Controls.Add(Me.btnPoganka)
        Me.Controls.Add(gb3)
        Me.Controls.Add(Me.gb2)
        Me.Controls.Add(Me.gb1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(728, 1200)
        Me.MinimumSize = New System.Drawing.Size(728, 452)
        Me.Name = "MainForm"
        Me.Text = "Visual Poganka 1.1"
        gb3.ResumeLayout(False)
        CType(Me.numMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numConst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb1.ResumeLayout(False)
        CType(Me.numThrough, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDecTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHexTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDecFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHexFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb2.ResumeLayout(False)
        CType(Me.numOnly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWorkEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWorkBegin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panBasis1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gb1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbDec As System.Windows.Forms.RadioButton
    Friend WithEvents rbHex As System.Windows.Forms.RadioButton
    Friend WithEvents gb2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbWorkEnd As System.Windows.Forms.Label
    Friend WithEvents lbWorkBegin As System.Windows.Forms.Label
    Friend WithEvents rbPlus As System.Windows.Forms.RadioButton
    Friend WithEvents lbConst As System.Windows.Forms.Label
    Friend WithEvents rbConst As System.Windows.Forms.RadioButton
    Friend WithEvents lbPlus As System.Windows.Forms.Label
    Friend WithEvents btnPoganka As System.Windows.Forms.Button
    Friend WithEvents btnReconstruction As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents msDiagram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msLoadDiagWith As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msLoadDiagWithout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msSaveDiag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msMainHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbMinus As System.Windows.Forms.Label
    Friend WithEvents rbMinus As System.Windows.Forms.RadioButton
    Friend WithEvents numHexFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDecTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents numHexTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDecFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents numWorkEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents numWorkBegin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMinus As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPlus As System.Windows.Forms.NumericUpDown
    Friend WithEvents numConst As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents numOnly As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rbRange As System.Windows.Forms.RadioButton
    Friend WithEvents lbReport As System.Windows.Forms.Label
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents msHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents msHex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msSaveTuning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbOnly As System.Windows.Forms.Label
    Friend WithEvents btnSecondary As System.Windows.Forms.Button
    Friend WithEvents lbThrough As System.Windows.Forms.Label
    Friend WithEvents numThrough As System.Windows.Forms.NumericUpDown
    Friend WithEvents panBasis1 As System.Windows.Forms.Panel
    Friend WithEvents panDiag1 As System.Windows.Forms.Panel
    Friend WithEvents panDiag2 As System.Windows.Forms.Panel
    Friend WithEvents chbThrough As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label


End Class
