Public Class MainForm
    Public strDirectoryPath As String
    ''' <summary>
    ''' -1 marks that no file is loaded.
    ''' </summary>
    Public UBaROM As Integer = -1    ' Можно считать, что данные предварительно объявлены в модуле: на случай работы вне UBaROM-у необходимо присвоить неиспользуемое значение
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Попытка загрузить начальные настройки программы из файла "FirstValues.vp":
        Try
            ' Reads FirstValues.vp from the current directory. Its first line is passed as the
            ' address maximum, and subLoadTuning reads the rest. File number 9 is shared by every
            ' file operation in this form, so each path closes it, the Catch included.
            FileOpen(9, "FirstValues.vp", OpenMode.Input)
            subLoadTuning(LineInput(9))
            FileClose(9)
        Catch
            MsgBox("Не найден файл FirstValues.vp, содержащий первоначальные настройки некоторых свойств программы, или же его содержимое некорректно. Для нормальной работы программы данный файл не нужен.", MsgBoxStyle.Exclamation, "Ошибка загрузки")
            FileClose(9)
        End Try
        ' Captured after the start-up load, so msSaveTuning writes FirstValues.vp where the next
        ' start reads it even if a file dialog has since changed the current directory.
        strDirectoryPath = CurDir()
    End Sub

    Private Sub msLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msLoad.Click
        Dim fopENROM As New OpenFileDialog
        fopENROM.Filter = "Все файлы|*.*|NES (*.nes)|*.nes|GameBoy (*.gb, *.gbc)|*.gb; *.gbc|SNES (*.smc, *.fig)|*.smc; *.fig|Sega Genesis (*.smd, *.bin)|*.smd; *.bin|GBA (*.gba)|*.gba"
        If fopENROM.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileOpen(9, fopENROM.FileName, OpenMode.Binary)
            ' Checked before UBaROM is set, since LOF - 1 would give -1 and leave no byte to work
            ' on.
            If LOF(9) = 0 Then     ' Если файл -- пустой
                MsgBox("Открываемый Вами файл не содержит никакой информации. Работа над ним невозможна", MsgBoxStyle.Exclamation, "Файл пуст")
                FileClose(9)
                Exit Sub
            End If
            myFileName = fopENROM.FileName
            ' UBaROM is the last byte index, not the length, so the inclusive address fields top
            ' out at the final byte.
            UBaROM = LOF(9) - 1
            ReDim aROM(UBaROM)
            FileGet(9, aROM)
            FileClose(9)
            numHexFrom.Maximum = UBaROM     ' верхние границы для изменяемого участка - размер файла
            numDecFrom.Maximum = UBaROM
            numHexTo.Maximum = UBaROM
            numDecTo.Maximum = UBaROM
            btnPoganka.Enabled = True
            btnReconstruction.Enabled = True
            gb1.Enabled = True      ' Разблокировка боксов ввода границ участка для запоганивания и диапазона обрабатываемых значений
            msSaveDiag.Enabled = True
            ' aDiag alternates sector boundaries and colour codes. Even indexes are byte offsets,
            ' and odd ones are colour codes 1 to 6 for the Choose in the paint handlers. Each
            ' boundary ends one sector and starts the next, and the last entry is the file length.
            ' A 1000-byte file starts as {0, 6, 1000}, one sector 0..999 in the sixth colour.
            ReDim aDiag(2)                  ' Эмуляция 3-х-мерного массива: размерность Range(0), размерность Const(1), Размерность Height(2)
            aDiag(0) = 0
            aDiag(1) = 6
            aDiag(2) = UBaROM + 1
            lbReport.Text = "Файл загружен"
            panDiag1.Height = 49
            panDiag1.Refresh()
            panDiag2.Refresh()
        End If
    End Sub

    Private Sub msClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msClose.Click
        Me.Close()
    End Sub

    Private Sub msSaveDiag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msSaveDiag.Click
        Dim savediag As New SaveFileDialog
        Dim i As Integer
        savediag.Filter = "Файлы сохранённых диаграмм (*.vpDiag)|*.vpDiag|Все файлы|*.*"
        savediag.FileName = "Results.vpDiag"
        If savediag.ShowDialog = Windows.Forms.DialogResult.OK Then

            FileOpen(9, savediag.FileName, OpenMode.Output)
            subSaveTuning()
            ' The diagram follows the 26 settings lines, one aDiag entry per line, and is read
            ' back until end of file.
            For i = 0 To aDiag.GetUpperBound(0)
                PrintLine(9, aDiag(i).ToString)
            Next i
            FileClose(9)

            lbReport.Text = "Диаграмма сохранена в файл" + Chr(13) + Chr(10) + savediag.FileName
        End If
    End Sub

    Private Sub msLoadDiagWith_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msLoadDiagWith.Click
        subVariantsLoadDiagram(True)
    End Sub

    Private Sub msLoadDiagWithout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msLoadDiagWithout.Click
        subVariantsLoadDiagram(False)
    End Sub

    Private Sub msSaveTuning_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msSaveTuning.Click
        If (MsgBox("Сейчас файл " + "FirstValues.vp" + ", содержащий стартовые состояния элементов программы, будет переписан. Если Вы не сделали его копии, то ранее содержащиеся в нём сведения будут утеряны." + Chr(13) + Chr(10) + "Продолжить?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Перезаписать загрузочный файл?") = MsgBoxResult.Ok) Then
            ' Written to strDirectoryPath, the start directory, which is where MainForm_Load reads
            ' it.
            FileOpen(9, strDirectoryPath + "\" + "FirstValues.vp", OpenMode.Output)
            subSaveTuning()
            FileClose(9)
            lbReport.Text = "Настройки сохранены"
        End If
    End Sub

    Private Sub msHex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles msHex.CheckedChanged
        ' Switches only the byte-value fields. The address fields keep their fixed hex/dec pairs.
        If msHex.Checked Then
            numWorkBegin.Hexadecimal = True
            numWorkEnd.Hexadecimal = True
            numOnly.Hexadecimal = True
            numConst.Hexadecimal = True
            numPlus.Hexadecimal = True
            numMinus.Hexadecimal = True
            lbWorkBegin.Text = "h  до"
            lbWorkEnd.Text = "h  (включительно)"
            lbOnly.Text = "h"
            lbConst.Text = "h  (const)"
            lbPlus.Text = "h"
            lbMinus.Text = "h"

        Else
            numWorkBegin.Hexadecimal = False
            numWorkEnd.Hexadecimal = False
            numConst.Hexadecimal = False
            numPlus.Hexadecimal = False
            numMinus.Hexadecimal = False
            numOnly.Hexadecimal = False
            lbWorkBegin.Text = "d  до"
            lbWorkEnd.Text = "d  (включительно)"
            lbOnly.Text = "d"
            lbConst.Text = "d  (const)"
            lbPlus.Text = "d"
            lbMinus.Text = "d"
        End If
    End Sub

    Private Sub msHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msHelp.Click
        MsgBox("Название:" + Chr(9) + "Visual Poganka" + Chr(13) + Chr(10) + "Версия:" + Chr(9) + Chr(9) + "1.101" + Chr(13) + Chr(10) + "Год:" + Chr(9) + Chr(9) + "2007" + Chr(13) + Chr(10) + "Автор:" + Chr(9) + Chr(9) + "PriviTia" + Chr(13) + Chr(10) + "E-mail:" + Chr(9) + Chr(9) + "author@site.example" + Chr(13) + Chr(10) + "WWW-страничка" + Chr(13) + Chr(10) + "программы:" + Chr(9) + "http://site.example/programs/vp.htm" + Chr(13) + Chr(10) + Chr(9) + Chr(9) + "(пояснения и обновления)", MsgBoxStyle.Information, "Справочная информация")
    End Sub

#Region "Развилки при невозможности завершить исполнение, вложенные процедуры"

    Private Sub subVariantsLoadDiagram(ByVal bTuning As Boolean)
        Dim strNumber As Integer
        Dim opendiag As New OpenFileDialog
        opendiag.Filter = "Файлы сохранённых диаграмм (*.vpDiag)|*.vpDiag|Все файлы|*.*"
        opendiag.FileName = "Results.vpDiag"
        If opendiag.ShowDialog = Windows.Forms.DialogResult.OK Then

            Try
                FileOpen(9, opendiag.FileName, OpenMode.Input)
                ' strNumber is an Integer, so a first line that is not a number throws and reaches
                ' the Catch. The length check runs only while btnPoganka is enabled, that is with
                ' a file loaded. With none loaded, any diagram is accepted.
                strNumber = LineInput(9)    ' Первая строка предназначена для файла с идентичными предыдущим размерами. Проверка степени идентичности: сравнение полученного значения с управляющей строкой
                ' Длина файла
                If (btnPoganka.Enabled = True AndAlso strNumber <> UBaROM) Then
                    MsgBox("Проверка показала, что данная сохранённая диаграмма предназначена для файла иной длины, чем загружен сейчас. Загрузка невозможна", MsgBoxStyle.Exclamation, "Ошибка загрузки")
                    FileClose(9)
                    Exit Sub
                End If

                If bTuning Then
                    subLoadTuning(strNumber)
                Else
                    For strNumber = 2 To 26    ' Полчаем информацию в безразличном и заведомо ``пустом'' варианте
                        LineInput(9)
                    Next strNumber
                End If


                ' Every remaining line becomes one aDiag entry until end of file.
                strNumber = -1
                Do While (Not (EOF(9)))
                    strNumber = strNumber + 1
                    ReDim Preserve aDiag(strNumber)
                    aDiag(strNumber) = LineInput(9)
                Loop
                FileClose(9)
                ' 16 pixels per aDiag index plus 17 for the header, so three entries (one sector)
                ' give 49, the height set at load.
                panDiag1.Height = aDiag.GetUpperBound(0) * 16 + 17
                panDiag1.Refresh()
                panDiag2.Refresh()

                If bTuning Then
                    lbReport.Text = "Диаграмма загружена" + Chr(13) + Chr(10) + "(с сопутствующими настройками" + Chr(13) + Chr(10) + "программы)"
                Else
                    lbReport.Text = "Диаграмма загружена" + Chr(13) + Chr(10) + "(без сопутствующих настроек" + Chr(13) + Chr(10) + "программы)"
                End If
            Catch
                MsgBox("Содержимое файла не соответствует требуемому стандарту. Не исключено, что внутреннее содержимое программы оказалось повреждено. Во избежание недоразумений рекомендуется перезапустить данную программу", MsgBoxStyle.Exclamation, "Ошибка загрузки")
                FileClose(9)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Writes 26 lines to file number 9, which the caller must have open for output. The first line
    ''' is the address maximum, which is the last file index when a file is loaded. The next 25 are
    ''' read back by subLoadTuning in exactly this order, so a line added here must also be added
    ''' there and to the skip loop in subVariantsLoadDiagram.
    ''' </summary>
    Private Sub subSaveTuning()
        PrintLine(9, numDecFrom.Maximum.ToString)
        PrintLine(9, numDecFrom.Value.ToString)
        PrintLine(9, numDecTo.Value.ToString)
        PrintLine(9, numThrough.Value.ToString)
        PrintLine(9, numDecFrom.Increment.ToString)
        PrintLine(9, Me.Left.ToString)      ' Позиция окна по оси X
        PrintLine(9, Me.Top.ToString)       ' Позиция окна по оси Y
        PrintLine(9, Me.Height.ToString)    ' Высота окна
        PrintLine(9, numWorkBegin.Value.ToString)
        PrintLine(9, numWorkEnd.Value.ToString)
        PrintLine(9, numOnly.Value.ToString)
        PrintLine(9, numConst.Value.ToString)
        PrintLine(9, numPlus.Value.ToString)
        PrintLine(9, numMinus.Value.ToString)
        ' Radio groups are stored as 1, 2 or 3 to match the argument order of the Choose calls in
        ' subLoadTuning.
        If rbHex.Checked = True Then
            PrintLine(9, "1")
        Else
            PrintLine(9, "2")
        End If
        If rbAll.Checked = True Then
            PrintLine(9, "1")
        ElseIf rbRange.Checked = True Then
            PrintLine(9, "2")
        Else
            PrintLine(9, "3")
        End If
        If rbConst.Checked = True Then
            PrintLine(9, "1")
        ElseIf rbPlus.Checked = True Then
            PrintLine(9, "2")
        Else
            PrintLine(9, "3")
        End If
        PrintLine(9, chbThrough.Checked.ToString)
        PrintLine(9, msHex.Checked.ToString)
        PrintLine(9, bCycle.ToString)
        PrintLine(9, bRAM.ToString)
        PrintLine(9, qfnum1.ToString)
        PrintLine(9, qfnum2.ToString)
        PrintLine(9, qfrb.ToString)
        PrintLine(9, qfReconstruction.ToString)
        PrintLine(9, qfHex.ToString)
    End Sub


    ''' <summary>
    ''' i becomes the maximum of all four address fields before any value is set, because a
    ''' NumericUpDown refuses a Value above its Maximum. Any bad or missing line throws, and both
    ''' callers catch it.
    ''' </summary>
    Private Sub subLoadTuning(ByVal i As Integer)
        numHexFrom.Maximum = i      ' numHexFrom.Maximum и numDecFrom.Maximum изменяются автоматически, т.к. "привязаны" к Dec И Hex-у
        numDecFrom.Maximum = i
        numHexTo.Maximum = i
        numDecTo.Maximum = i
        numDecFrom.Value = CInt(LineInput(9))
        numDecTo.Value = CInt(LineInput(9))
        numThrough.Value = CInt(LineInput(9))
        numDecFrom.Increment = CInt(LineInput(9))
        numDecTo.Increment = numDecFrom.Increment   ' numHex... обновляются автоматически, т.к. они "привязаны" к Dec-у
        ' The hex increment carries the decimal increment's power of ten to the same power of
        ' sixteen: 1 gives 1, 10 gives 16, 100 gives 256.
        numHexFrom.Increment = 16 ^ Math.Log10(numDecFrom.Increment)
        numHexTo.Increment = numHexFrom.Increment
        Me.Left = LineInput(9)      ' Позиция окна по оси X
        Me.Top = LineInput(9)       ' Позиция окна по оси Y
        Me.Height = LineInput(9)    ' Высота окна
        numWorkBegin.Value = CInt(LineInput(9))
        numWorkEnd.Value = CInt(LineInput(9))
        numOnly.Value = CInt(LineInput(9))
        numConst.Value = CInt(LineInput(9))
        numPlus.Value = CInt(LineInput(9))
        numMinus.Value = CInt(LineInput(9))
        ' Choose is 1-based and returns Nothing for an index outside its list, so a stored code
        ' other than those written by subSaveTuning fails here with an exception.
        Choose(CInt(LineInput(9)), rbHex, rbDec).Checked = True       ' Оценка проходить будет и без приведения к Integer, поэтому приведение добавлено одно, чтобы лишний раз не приводить его внутри Choose
        Choose(CInt(LineInput(9)), rbAll, rbRange, rbOnly).Checked = True
        Choose(CInt(LineInput(9)), rbConst, rbPlus, rbMinus).Checked = True
        ' These lines hold Boolean.ToString text, "True" or "False", which converts back
        ' implicitly.
        chbThrough.Checked = LineInput(9)
        msHex.Checked = LineInput(9)
        bCycle = LineInput(9)                   ' Более поздний вариант по соображениям отладки записывает сразу в Boolean, поэтому приведение типов здесь автоматически
        bRAM = LineInput(9)
        qfnum1 = LineInput(9)                   ' А это -- вариант стандартный: номер есть номер
        qfnum2 = LineInput(9)
        qfrb = LineInput(9)
        qfReconstruction = LineInput(9)
        qfHex = LineInput(9)
    End Sub

#End Region

#Region "Картинки излишни"

    ''' <summary>
    ''' Copies on every key release so the hex field follows the decimal one while typing.
    ''' </summary>
    Private Sub numDecFrom_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numDecFrom.KeyUp
        numHexFrom.Value = numDecFrom.Value
    End Sub
    Private Sub numDecTo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numDecTo.KeyUp
        numHexTo.Value = numDecTo.Value
    End Sub

    ''' <summary>
    ''' Setting Value to the number it already holds raises no ValueChanged, so each hex/dec pair
    ''' settles after one round trip. Both fields always receive the same Maximum together, so the
    ''' copy stays in range.
    ''' </summary>
    Private Sub numHexFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numHexFrom.ValueChanged
        numDecFrom.Value = numHexFrom.Value
    End Sub

    Private Sub numDecFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDecFrom.ValueChanged
        numHexFrom.Value = numDecFrom.Value
    End Sub

    Private Sub numHexTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numHexTo.ValueChanged
        numDecTo.Value = numHexTo.Value
    End Sub

    Private Sub numDecTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDecTo.ValueChanged
        numHexTo.Value = numDecTo.Value
    End Sub

    ''' <summary>
    ''' Enter in any address field runs the same operation as the button. gb1 stays disabled until a
    ''' file is loaded, so this cannot fire before that.
    ''' </summary>
    Private Sub EnterOnAddressFields(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles numDecFrom.KeyPress, numHexFrom.KeyPress, numDecTo.KeyPress, numHexTo.KeyPress, numThrough.KeyPress
        If e.KeyChar = Chr(13) Then
            btnPoganka_Click(sender, e)
        End If
    End Sub

#End Region


#Region "Абсолютно ненужные взаимослёживающиеся контролы"


    ''' <summary>
    ''' A number ending in 3 takes "-им", except 13 itself, which takes "-ым" like all the others.
    ''' </summary>
    Private Sub numThrough_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numThrough.ValueChanged
        If numThrough.Value Mod 10 = 3 Then
            If numThrough.Value = 13 Then
                lbThrough.Text = "-ым"
            Else
                lbThrough.Text = "-им"
            End If
        Else
            lbThrough.Text = "-ым"
        End If
    End Sub

    Private Sub chbThrough_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbThrough.CheckedChanged
        numThrough.Enabled = chbThrough.Checked
    End Sub

    ''' <summary>
    ''' Only one pair of address fields is editable at a time, and the other follows through the
    ''' ValueChanged handlers.
    ''' </summary>
    Private Sub rbHex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHex.CheckedChanged
        If rbHex.Checked = True Then
            numHexFrom.Enabled = True
            numHexTo.Enabled = True
            numDecFrom.Enabled = False
            numDecTo.Enabled = False
            numHexFrom.Focus()
        Else
            numHexFrom.Enabled = False
            numHexTo.Enabled = False
            numDecFrom.Enabled = True
            numDecTo.Enabled = True
            numDecFrom.Focus()
        End If
    End Sub

    Private Sub ChangeGB2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged, rbOnly.CheckedChanged, rbRange.CheckedChanged
        If rbAll.Checked = True Then
            numWorkBegin.Enabled = False
            numWorkEnd.Enabled = False
            numOnly.Enabled = False
        ElseIf rbRange.Checked = True Then
            numWorkBegin.Enabled = True
            numWorkEnd.Enabled = True
            numOnly.Enabled = False
            numWorkBegin.Focus()
        Else
            numWorkBegin.Enabled = False
            numWorkEnd.Enabled = False
            numOnly.Enabled = True
            numOnly.Focus()
        End If
    End Sub

    Private Sub ChangeGB3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbConst.CheckedChanged, rbMinus.CheckedChanged, rbPlus.CheckedChanged
        If rbConst.Checked = True Then
            numConst.Enabled = True
            numPlus.Enabled = False
            numMinus.Enabled = False
            numConst.Focus()
        ElseIf rbPlus.Checked = True Then
            numConst.Enabled = False
            numPlus.Enabled = True
            numMinus.Enabled = False
            numPlus.Focus()
        Else
            numConst.Enabled = False
            numPlus.Enabled = False
            numMinus.Enabled = True
            numMinus.Focus()
        End If
    End Sub

#End Region

#Region "Важная процедура запоганивания"

    Private Sub btnPoganka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPoganka.Click

        Dim arrSource() As Byte
        Dim inLeft As Integer
        Dim inRight As Integer
        Dim inSkip As Integer
        Dim i As Integer
        Dim byWorkStart As Byte         ' Промежуток байтов, которые подлежат изменению в соответствии с заданными в форме входными условиями
        Dim byWorkEnd As Byte
        Dim byMiddle As Byte
        Dim byMiddlEnd As Byte
        Dim byStart As Byte
        Dim byEnd As Byte
        Dim byStartEnd As Byte
        Dim byRewind As Byte            ' Если применим полный цикличный переход, то

        ' Only the decimal fields are read. The hex pair is kept equal to them by the ValueChanged
        ' handlers, whichever pair the user edits.
        inLeft = CInt(numDecFrom.Value)
        inRight = CInt(numDecTo.Value)
        If inLeft > inRight Then
            MsgBox("Некорректно выставлены границы изменяемого участка", MsgBoxStyle.Exclamation, "Ошибка ввода")
            Exit Sub
        End If

        ' Проверка правильности задания значений для интевалов байтовых значений
        inSkip = 1
        If chbThrough.Checked Then inSkip = CInt(numThrough.Value)
        If rbRange.Checked Then
            ' numWorkBegin, numWorkEnd, numOnly and numConst are capped at 255 in the designer, so
            ' their Decimal values always fit a Byte.
            byWorkStart = numWorkBegin.Value
            byWorkEnd = numWorkEnd.Value
        ElseIf rbAll.Checked Then
            byWorkStart = 0
            byWorkEnd = 255
        Else
            byWorkStart = numOnly.Value
            byWorkEnd = numOnly.Value
        End If
        ' In "only one value" mode byWorkStart equals byWorkEnd, so increase and decrease are
        ' refused there and only replacement with a constant passes.
        If byWorkStart > byWorkEnd Then
            MsgBox("Некорректно выставлены границы интервала обрабатываемых значений байт.", MsgBoxStyle.Exclamation, "Ошибка ввода")
            Exit Sub
        ElseIf (byWorkStart = byWorkEnd) AndAlso (rbPlus.Checked = True OrElse rbMinus.Checked = True) Then
            MsgBox("При операциях увеличения/уменьшения значений байт результат находится в том же диапазоне, что и обрабатываемые значения. В связи с этим данная операция некорректна. Если необходимо изменить байты с конкретным значением, то воспользуйтесь операцией замены на константу", MsgBoxStyle.Exclamation, "Ошибка ввода")
            Exit Sub
        End If

        ReDim arrSource(inRight - inLeft)
        ' With bRAM the source bytes come from aROM in memory. Otherwise they are read from the
        ' file as it now stands, so changes already written and not restored are built upon.
        If bRAM = True Then
            For i = inLeft To inRight
                arrSource(i - inLeft) = aROM(i)
            Next i
        Else
            FileOpen(9, myFileName, OpenMode.Binary)
            ' FileGet positions are 1-based, hence inLeft + 1. It fills exactly arrSource's
            ' length, which is inRight - inLeft + 1 bytes.
            FileGet(9, arrSource, inLeft + 1)
            FileClose(9)
        End If

        If rbConst.Checked Then
            ' Steps from the first byte of the range, so with inSkip 3 the bytes at inLeft, inLeft
            ' + 3, inLeft + 6 and so on are touched.
            For i = 0 To arrSource.GetUpperBound(0) Step inSkip
                If arrSource(i) >= byWorkStart AndAlso arrSource(i) <= byWorkEnd Then
                    arrSource(i) = numConst.Value
                End If
            Next i
        ElseIf rbPlus.Checked Then
            Try
                If bCycle = True Then
                    ' При условии, что результат должен находится в том же диапазоне, что и начальные значения, происходит следующее преобразование: при прибавлении к начальному значению Х некоторого числа Z (причём Z < length), который находится в том же диапазоне, в результате получается или Х+Z, если Х+Z<=WorkEnd, или WorkStart+(Z-(WorkEnd-Х)-1), если Х+Z>WorkEnd (т.е. образуется перелёт за"круг" диапазона, так что отрицательная величина находящаяся за WorkEnd, становится положительной начиная с WorkStart)
                    ' Предельный случай Z=length соответствует по сути делителю 0, поэтому данный вариант цикла Z>length заведомо не используется
                    byRewind = numPlus.Value Mod (byWorkEnd - byWorkStart + 1)   ' Находим Z по модулю length (чтобы и Z<length, и Z'=Z)
                    byStart = byWorkEnd - byRewind + 1  ' byStart -- ровно то, сколько величин находится за WorkEnd, т.е false-ветке
                    byEnd = byWorkEnd - byWorkStart - byRewind + 1 ' byEnd -- ровно то, сколько байт находилось до WorkEnd, т.е true-ветки
                    ' Cyclic increase inside the range, length L = byWorkEnd - byWorkStart + 1.
                    ' Values below byStart just gain byRewind, and the rest wrap to the bottom by
                    ' losing byEnd = L - byRewind. With range 10..19 and step 13, byRewind is 3,
                    ' byStart 17 and byEnd 7, so 15 becomes 18, 17 becomes 10 and 19 becomes 12.
                    For i = 0 To arrSource.GetUpperBound(0) Step inSkip
                        If arrSource(i) >= byWorkStart AndAlso arrSource(i) <= byWorkEnd Then
                            If arrSource(i) < byStart Then
                                arrSource(i) += byRewind
                            Else
                                arrSource(i) -= byEnd
                            End If
                        End If
                    Next i
                Else
                    byStartEnd = numPlus.Value  ' epsilon -- сколько байтов находтся на участке, который совпадает по диапазону с исходными значениями, и с которыми не требует условие перелёта за границы диапазона
                    byMiddlEnd = byWorkEnd - byStartEnd + 1 ' byMiddlEnd -- размер участка, где находятся байты, которые ещё не перешагнули через WorkEnd, и после увеличения которых они станут лежать за WorkEnd
                    ' Saturating increase. A value below byMiddlEnd can take the full step without
                    ' passing byWorkEnd, and every other value is clamped to byWorkEnd. With range
                    ' 10..19 and step 3, byMiddlEnd is 17, so 15 becomes 18 while 17 and 19 become
                    ' 19.
                    For i = 0 To arrSource.GetUpperBound(0) Step inSkip
                        If arrSource(i) >= byWorkStart AndAlso arrSource(i) <= byWorkEnd Then
                            If arrSource(i) < byMiddlEnd Then
                                arrSource(i) += byStartEnd
                            Else
                                arrSource(i) = byWorkEnd
                            End If
                        End If
                    Next i
                End If
            Catch
                ' An exception from the Byte arithmetic above ends here. When the step is larger
                ' than byWorkEnd, no byte in the range can grow without passing the top, so all
                ' matching bytes are clamped to byWorkEnd. Otherwise nothing more is changed here.
                If byWorkEnd - numPlus.Value + 1 <= 0 Then     ' Наращивание не имеет смысла в данных условиях
                    For i = 0 To arrSource.GetUpperBound(0) Step inSkip
                        If arrSource(i) >= byWorkStart AndAlso arrSource(i) <= byWorkEnd Then
                            arrSource(i) = byWorkEnd
                        End If
                    Next i
                End If
            End Try
        Else
            Try
                If bCycle = True Then
                    byRewind = numMinus.Value Mod (byWorkEnd - byWorkStart + 1)   ' Находим Z по модулю length (чтобы и Z<length, и Z'=Z)
                    byStart = byWorkStart + byRewind - 1
                    byEnd = byWorkEnd - byWorkStart - byRewind + 1 ' byEnd -- ровно то, сколько байт находилось до WorkEnd, т.е true-ветки
                    ' Cyclic decrease mirrors the increase. Values above byStart lose byRewind,
                    ' and the rest wrap to the top by gaining byEnd. With range 10..19 and step 3,
                    ' byStart is 12 and byEnd 7, so 15 becomes 12, 12 becomes 19 and 10 becomes
                    ' 17.
                    For i = 0 To arrSource.GetUpperBound(0) Step inSkip
                        If arrSource(i) >= byWorkStart AndAlso arrSource(i) <= byWorkEnd Then
                            If arrSource(i) > byStart Then
                                arrSource(i) -= byRewind
                            Else
                                arrSource(i) += byEnd
                            End If
                        End If
                    Next i
                Else
                    byStartEnd = numMinus.Value  ' epsilon -- сколько байтов находтся на участке, который совпадает по диапазону с исходными значениями, и с которыми не требует условие перелёта за границы диапазона
                    byMiddle = byWorkStart + byStartEnd - 1 ' byMiddle -- размер участка, где находятся байты, которые ещё не перешагнули через WorkEnd, и после уменьшения которых они станут лежать за WorkEnd
                    ' Saturating decrease. A value above byMiddle can lose the full step without
                    ' going under byWorkStart, and every other value is clamped to byWorkStart.
                    ' With range 10..19 and step 3, byMiddle is 12, so 15 becomes 12 while 12 and
                    ' 10 become 10.
                    For i = 0 To arrSource.GetUpperBound(0) Step inSkip
                        If arrSource(i) >= byWorkStart AndAlso arrSource(i) <= byWorkEnd Then
                            If arrSource(i) > byMiddle Then
                                arrSource(i) -= byStartEnd
                            Else
                                arrSource(i) = byWorkStart
                            End If
                        End If
                    Next i
                End If
            Catch
                ' When byWorkStart plus the step, less one, exceeds 255, matching bytes are
                ' clamped to byWorkStart. Otherwise nothing more is changed here.
                If byWorkStart + numMinus.Value - 1 > 255 Then     ' Уменьшать не имеет смысла
                    For i = 0 To arrSource.GetUpperBound(0) Step inSkip
                        If arrSource(i) >= byWorkStart AndAlso arrSource(i) <= byWorkEnd Then
                            arrSource(i) = byWorkStart
                        End If
                    Next i
                End If
            End Try
        End If

        FileOpen(9, myFileName, OpenMode.Binary)
        ' Writes back at the same 1-based position and with the same length, so the file size is
        ' unchanged.
        FilePut(9, arrSource, inLeft + 1)
        FileClose(9)

        ' The dialog is modal, so qfReconstruction, qfrb, qfnum1 and qfnum2 below are read only
        ' after it closes.
        Dim qf As New QuestionForm()
        qf.ShowDialog()
        qf = Nothing

        If qfReconstruction Then
            ' Restoration always copies from aROM, even when the bytes were taken from the file.
            For i = inLeft To inRight
                arrSource(i - inLeft) = aROM(i)
            Next i
            FileOpen(9, myFileName, OpenMode.Binary)
            FilePut(9, arrSource, inLeft + 1)
            FileClose(9)
        End If
        arrSource = Nothing
        panDiag1.Height = aDiag.GetUpperBound(0) * 16 + 17
        panDiag1.Refresh()
        panDiag2.Refresh()

        Dim strReport As String

        strReport = "Запоганен участок" + Chr(13) + Chr(10) + "с " + numHexFrom.Text + " h (" + inLeft.ToString + " d)" + Chr(13) + Chr(10) + "по " + numHexTo.Text + " h (" + inRight.ToString + " d)" + Chr(13) + Chr(10)
        If chbThrough.Checked Then
            strReport += "только каждый " + inSkip.ToString
            ' Ordinal suffix for the step. 9 to 21 all take "-ый", and others go by the last
            ' digit, so 22 gives "-ой", 23 gives "-ий" and 25 gives "-ый".
            If inSkip >= 9 AndAlso inSkip <= 21 Then
                strReport += "-ый байт" + Chr(13) + Chr(10)
            Else
                Select Case inSkip Mod 10
                    Case 2, 6, 7, 8
                        strReport += "-ой байт" + Chr(13) + Chr(10)
                    Case 3
                        strReport += "-ий байт" + Chr(13) + Chr(10)
                    Case Else
                        strReport += "-ый байт" + Chr(13) + Chr(10)
                End Select
            End If
        Else
            strReport += "обработка сплошная" + Chr(13) + Chr(10)
        End If


        If qfReconstruction Then
            strReport += "(участок восстановлен)"
        Else
            strReport += "(участок не восстановлен)"
        End If

        ' Добавление действий в случае, если было задано сохранение размеров в Numeric-ах 
        Select Case qfrb
            ' Moves the address fields to a neighbouring block for the next run. Case 1 takes the
            ' qfnum1 bytes right after the range, so 100..199 with qfnum1 100 gives 200..299. Case
            ' 2 takes the qfnum2 bytes right before it, so 100..199 with qfnum2 50 gives 50..99.
            ' Case 3 sets both to 0, and any other value leaves them as they are.
            Case 1
                numDecFrom.Value = inRight + 1
                numDecTo.Value = inRight + qfnum1
            Case 2
                numDecTo.Value = inLeft - 1
                numDecFrom.Value = inLeft - qfnum2
            Case 3
                numDecFrom.Value = 0
                numDecTo.Value = 0
        End Select

        lbReport.Text = strReport

    End Sub

#End Region

#Region "Не менее важные процедуры считывания из строки и сохранения в строку"

    Private Sub btnSecondary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecondary.Click
        Dim sfPrimary As New SecondaryForm
        sfPrimary.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rewrites the file from aROM, starting at its first byte.
    ''' </summary>
    Private Sub btnReconstruction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReconstruction.Click
        FileOpen(9, myFileName, OpenMode.Binary)
        FilePut(9, aROM)
        FileClose(9)

        lbReport.Text = "Файл восстановлен"
    End Sub
#End Region

#Region "Рисовалки"

    Private Sub panDiag1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panDiag1.Paint
        Dim Painter As Graphics
        Dim fntDiag As Font
        Painter = panDiag1.CreateGraphics
        fntDiag = New Font("courier", 10)

        Dim i As Integer

        Painter.DrawString("hex            dec", fntDiag, Brushes.Black, 6, 0)
        For i = 2 To aDiag.GetUpperBound(0) Step 2
            ' Fixed-scale view. Sector k is a 32-pixel square at y = 32k - 16, with its start
            ' offset beside the top and its last offset below, whatever its size.
            Painter.DrawRectangle(Pens.Black, 61, i * 16 - 16, 32, 32)
            ' Colour codes must be 1 to 6. Choose returns Nothing otherwise, and FillRectangle
            ' throws.
            Painter.FillRectangle(Choose(aDiag(i - 1), Brushes.DodgerBlue, Brushes.Lime, Brushes.Red, Brushes.Yellow, Brushes.Gray, Brushes.LightGray), 62, i * 16 - 15, 31, 31)
            Dim strNumber As String = Hex(aDiag(i - 2)).ToString
            ' Subtracting 8 pixels per character right-aligns hex labels at x = 56 in the
            ' monospaced font.
            Painter.DrawString(strNumber, fntDiag, Brushes.Black, 56 - strNumber.Length * 8, i * 16 - 18)
            Painter.DrawString(aDiag(i - 2).ToString, fntDiag, Brushes.Black, 94, i * 16 - 18)
            strNumber = Hex(aDiag(i) - 1).ToString
            Painter.DrawString(strNumber, fntDiag, Brushes.Black, 56 - strNumber.Length * 8, 3 + i * 16)
            Painter.DrawString((aDiag(i) - 1).ToString, fntDiag, Brushes.Black, 94, 3 + i * 16)
        Next i

    End Sub

    Private Sub panDiag2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panDiag2.Paint
        Dim Painter As Graphics
        Dim LongSingle As Integer
        Dim LongTotal As Integer
        Dim aLength As Int32                        ' Длина всего файла

        Painter = panDiag2.CreateGraphics
        ' At the minimum form height of 452, (452 - 52) \ 20 * 20 gives 400.
        LongTotal = (Me.Height - 52) \ 20 * 20      ' Высота прямоугольника -- с учётом разницы высоты прямоугольника и хедера+оконного поля снизу; строка приведения к 20-ти введена для того, чтобы сделать дефолтную форму -- помещают без прокруток; в умолчательном случае в прямоугольникYFrom = 16; Height = 484 помещаются ровно по 10 секторов
        Painter.DrawRectangle(Pens.Black, 61, 16, 32, LongTotal)
        Dim fntDiag As New Font("courier", 10)
        Painter.DrawString("hex            dec", fntDiag, Brushes.Black, 6, 0)

        Dim i As Integer
        Dim YFrom As Integer
        Dim [Long] As Integer
        Dim MYString As String
        aLength = aDiag(aDiag.GetUpperBound(0))
        LongSingle = LongTotal - 1

        For i = 2 To aDiag.GetUpperBound(0) Step 2
            ' Positions scale with the file length, the last aDiag entry. For a 1000-byte file,
            ' LongTotal 400 and a sector 250..499, YFrom = floor(250 / 1000 * 399 + 17) = 116 and
            ' [Long] = ceil(250 / 1000 * 399) = 100. The ceiling gives a non-empty sector at least
            ' one pixel.
            YFrom = Math.Floor(CSng(aDiag(i - 2)) / aLength * LongSingle + 17)
            [Long] = Math.Ceiling(CSng(aDiag(i) - aDiag(i - 2)) / aLength * LongSingle)
            Painter.FillRectangle(Choose(aDiag(i - 1), Brushes.DodgerBlue, Brushes.Lime, Brushes.Red, Brushes.Yellow, Brushes.Gray, Brushes.LightGray), 62, YFrom, 31, [Long])
            MYString = Hex(aDiag(i - 2)).ToString
            Painter.DrawString(MYString, fntDiag, Brushes.Black, 56 - MYString.Length * 8, YFrom - 2)
            Painter.DrawString(aDiag(i - 2).ToString, fntDiag, Brushes.Black, 94, YFrom - 2)
            MYString = Hex(aDiag(i) - 1).ToString
            Painter.DrawString(MYString, fntDiag, Brushes.Black, 56 - MYString.Length * 8, YFrom + [Long] - 14)
            Painter.DrawString((aDiag(i) - 1).ToString, fntDiag, Brushes.Black, 94, YFrom + [Long] - 14)
        Next i

        ' LongTotal is a multiple of 20, so a tenth of it is an even whole number and the
        ' half-tick offset is exact. This draws ten long ticks, a short one halfway after each,
        ' and a longer mark at the midpoint.
        LongSingle = LongTotal / 10
        For i = 16 To (9 * LongSingle + 16) Step LongSingle
            Painter.DrawLine(Pens.Black, 62, i, 67, i)
            Painter.DrawLine(Pens.Black, 62, i + LongSingle \ 2, 63, i + LongSingle \ 2)
        Next i
        Painter.DrawLine(Pens.Black, 68, 5 * LongSingle + 16, 74, 5 * LongSingle + 16)

    End Sub

    ''' <summary>
    ''' The panel is anchored top and bottom, so it resizes with the form, and its scale depends on
    ''' the form height.
    ''' </summary>
    Private Sub panDiag2_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panDiag2.SizeChanged
        panDiag2.Refresh()
    End Sub

#End Region

End Class
