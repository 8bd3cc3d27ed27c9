''' <summary>Главная форма программы. Все самои значительные процедуры находятся на ней.</summary>
''' <remarks></remarks>
Public Class MainForm
    ''' <summary>Рабочий путь программы</summary>
    ''' <remarks>имеется в виду рабочая папка. Нужен для доступа к файлу первичных настроек FirstValues.vp</remarks>
    Public strDirectoryPath As String
    ''' <summary>Конечный адрес открытого файла. -1 - файл не обнаружен</summary>
    ''' <remarks></remarks>
    Public UBaROM As Integer = -1

    ''' <summary>действия, выполняемые при загрузке программы</summary>
    ''' <remarks>функции, задающиеся здесь, выполняются однократно - при запуске. Из них самая важная - подгрузка первичных настроек из файла FirstValues.vp</remarks>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*** настройки элементов программы (здесь всё в десятеричном виде)
        Try
            ' Every file operation on this form uses file number 9. Each routine opens and closes
            ' it within itself, so no two of them may run at once. The relative name resolves
            ' against the current directory at startup.
            FileOpen(9, "FirstValues.vp", OpenMode.Input)
            ' The first line is the address maximum that was saved with the settings.
            ' subLoadTuning applies it to the four address spinners and then reads 25 more lines,
            ' in the order subSaveTuning writes them. The string from LineInput converts
            ' implicitly to the Integer parameter.
            subLoadTuning(LineInput(9))
            FileClose(9)
        Catch
            ' Reached on any failure: a missing file, an unparsable line, a value outside a
            ' spinner's range, or too few lines. Settings applied before the failing line stay in
            ' effect.
            MsgBox("Не найден файл FirstValues.vp, содержащий первоначальные настройки некоторых свойств программы, или же его содержимое некорректно. Для нормальной работы программы данный файл не нужен.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Ошибка загрузки")
            FileClose(9)
        End Try
        ' This is taken once at startup and used only by msSaveTuning_Click. As a result,
        ' FirstValues.vp is always written to this folder, whatever the current directory is
        ' later.
        strDirectoryPath = CurDir()
    End Sub

    '*** КНОПКИ В СТРОКЕ МЕНЮ
#Region "Кнопки в строке меню"
    ''' <summary>загрузка файла для работы</summary>
    Private Sub msLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msLoad.Click
        Dim ofdFile As OpenFileDialog = New OpenFileDialog
        ofdFile.Filter = "Все файлы|*.*|NES (*.nes)|*.nes|GameBoy (*.gb, *.gbc)|*.gb; *.gbc|SNES (*.smc, *.fig)|*.smc; *.fig|Sega Genesis (*.smd, *.bin)|*.smd; *.bin|GBA (*.gba)|*.gba"
        If ofdFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '* проверка длины файла. Закрытие, если он пустой
            FileOpen(9, ofdFile.FileName, OpenMode.Binary)
            ' An empty file is refused before any sizing. Otherwise UBaROM would become -1 and the
            ' address spinners would get a negative maximum.
            If LOF(9) = 0 Then
                MsgBox("Открываемый Вами файл не содержит никакой информации. Работа над ним невозможна", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Файл пуст")
                FileClose(9)
                Exit Sub
            Else
                ' From now on, every write to disk goes to this path: the region writes in
                ' btnPoganka_Click and the full restore in btnReconstruction_Click.
                myFileName = ofdFile.FileName
            End If
            '* загрузка файла в память
            UBaROM = LOF(9) - 1
            ' aROM keeps the bytes exactly as loaded. Nothing on this form writes into it after
            ' these two lines, which is what lets both the region restore and the full restore
            ' bring back the original.
            ReDim aROM(0 To UBaROM)
            ' FileGet with an array fills the whole array from the current position. Right after
            ' opening, that is the first byte, so aROM(k) is byte k of the file.
            FileGet(9, aROM)
            FileClose(9)
            ' The address spinners are capped at the last valid index, because btnPoganka_Click
            ' uses their values directly as indices into aROM.
            numHexFrom.Maximum = UBaROM
            numDecFrom.Maximum = UBaROM
            numHexTo.Maximum = UBaROM
            numDecTo.Maximum = UBaROM
            '* изменения элементов программы
            btnPoganka.Enabled = True
            btnReconstruction.Enabled = True
            gb1.Enabled = True
            msSaveDiag.Enabled = True
            ' aDiag alternates boundaries and colour codes: start0, colour1, start1, colour2, …,
            ' fileLength. An even entry starts a segment. The odd entry after it is that segment's
            ' colour number (1–6, fed to Choose in the paint handlers). The next even entry ends
            ' it exclusively and starts the next segment. A fresh file gives one segment, 0 to its
            ' length, in colour 6.
            ReDim aDiag(2)
            aDiag(0) = 0
            aDiag(1) = 6
            aDiag(2) = UBaROM + 1
            lbReport.Text = "Файл загружен"
            ' 49 = 2 × 16 + 17. This is the height formula used elsewhere, applied to an upper
            ' bound of 2, that is, one segment.
            panDiag1.Height = 49
            panDiag1.Refresh()
            panDiag2.Refresh()
        End If
    End Sub
    '* закрытие программы
    Private Sub msClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msClose.Click
        Me.Close()
    End Sub
    '* сохранение файла диаграммы
    Private Sub msSaveDiag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSaveDiag.Click
        Dim i As Integer
        Dim sfdDiag As SaveFileDialog = New SaveFileDialog
        sfdDiag.Filter = "Файлы сохранённых диаграмм (*.vpDiag)|*.vpDiag|Все файлы|*.*"
        sfdDiag.FileName = "Results.vpDiag"
        If sfdDiag.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A diagram file starts with the 26 settings lines from subSaveTuning. Their first
            ' line, the address maximum, serves as a length check when the file is loaded back.
            ' Every aDiag entry then follows, one per line.
            FileOpen(9, sfdDiag.FileName, OpenMode.Output)
            Call subSaveTuning()
            ' The final entry, the file length, is written too. The loader rebuilds aDiag simply
            ' by reading until end of file.
            For i = 0 To aDiag.GetUpperBound(0)
                PrintLine(9, aDiag(i).ToString)
            Next i
            FileClose(9)
            lbReport.Text = "Диаграмма сохранена в файл" & vbCrLf & sfdDiag.FileName
        End If
    End Sub
    '* загрузка диаграммы большая
    Private Sub msLoadDiagWith_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msLoadDiagWith.Click
        ' The two menu items differ only in the flag. True applies the saved control settings from
        ' the file header; False skips that header and loads only the diagram.
        subVariantsLoadDiagram(True)
    End Sub
    '* загрузка диаграммы малая
    Private Sub msLoadDiagWithout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msLoadDiagWithout.Click
        subVariantsLoadDiagram(False)
    End Sub
    ''' <summary>сохранение файла настроек</summary>
    ''' <remarks>модифицирование настроек программы в дальнейшем будет производиться уже по этому файлу</remarks>
    Private Sub msSaveTuning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msSaveTuning.Click
        ' Only Ok proceeds. Cancel leaves the existing settings file untouched.
        If MsgBox("Сейчас файл FirstValues.vp, содержащий стартовые состояния элементов программы, будет переписан. Если Вы не сделали его копии, то ранее содержащиеся в нём сведения будут утеряны." & vbCrLf & "Продолжить?", _
        MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, _
        "Перезаписать загрузочный файл?") = MsgBoxResult.Ok Then
            ' This uses the same 26-line format as a diagram header, which is why subLoadTuning
            ' serves both the startup load and diagram loading.
            FileOpen(9, strDirectoryPath & "\FirstValues.vp", OpenMode.Output)
            Call subSaveTuning()
            FileClose(9)
            lbReport.Text = "Настройки сохранены"
        End If

    End Sub
    '* учёт значений в 16-чном виде
    Private Sub msHex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msHex.CheckedChanged
        ' Only the display base of the six value spinners changes; their stored values stay the
        ' same. The label suffixes switch between h and d to match.
        If msHex.Checked = True Then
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
    '* о программе
    Private Sub msHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msHelp.Click
        MsgBox("Название:" & vbTab & "Visual Poganka" & vbCrLf & "Версия:" & vbTab & vbTab & "1.101" & vbCrLf & "Год:" & vbTab & vbTab & "2007" & vbCrLf & "Автор:" & vbTab & vbTab & "PriviTia" & vbCrLf & "E-mail:" & vbTab & vbTab & "author@mail.example" & vbCrLf & "WWW-страничка" & vbCrLf & "программы:" & vbTab & "http://programs.example/vp.htm" & vbCrLf & vbTab & vbTab & "(пояснения и обновления)", _
        MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, _
        "Справочная информация")
    End Sub

#End Region


    ''' <summary>перезагрузка сохранённой диаграммы</summary>
    ''' <param name="bTuning">наличие настроек программы в файле</param>
    Private Sub subVariantsLoadDiagram(ByVal bTuning As Boolean)
        Dim i As Integer
        Dim ofdDiag As OpenFileDialog = New OpenFileDialog
        ofdDiag.Filter = "Файлы сохранённых диаграмм (*.vpDiag)|*.vpDiag|Все файлы|*.*"
        ofdDiag.FileName = "Results.vpDiag"
        If ofdDiag.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                FileOpen(9, ofdDiag.FileName, OpenMode.Input)
                ' The first line is the saved maximum address. It is compared with UBaROM only
                ' when a file is loaded, so a diagram can be viewed with no file open. For
                ' example, a diagram saved for a 1024-byte file holds 1023, and is refused while a
                ' 2048-byte file (UBaROM 2047) is open.
                i = LineInput(9)
                If btnPoganka.Enabled = True AndAlso i <> UBaROM Then
                    MsgBox("Проверка показала, что данная сохранённая диаграмма предназначена для файла иной длины, чем загружен сейчас. Загрузка невозможна", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Ошибка загрузки")
                    FileClose(9)
                    Exit Sub
                End If
                If bTuning Then
                    ' This applies the saved maximum plus the 25 settings lines after it.
                    ' Afterwards the read position sits on the first aDiag entry.
                    Call subLoadTuning(i)
                Else
                    ' This skips exactly the 25 settings lines that follow the maximum (2 to 26
                    ' inclusive). It leaves the read position where the other branch would.
                    For i = 2 To 26
                        LineInput(9)
                    Next i
                End If
                ' i is reused as the array index. Starting at -1 puts the first entry at index 0,
                ' and ReDim Preserve grows the array by one element for each line read.
                i = -1
                Do While Not EOF(9)
                    i += 1
                    ReDim Preserve aDiag(i)
                    aDiag(i) = LineInput(9)
                Loop
                FileClose(9)
                ' Each aDiag index step is worth 16 px, because a segment spans two indices and
                ' draws a 32-px box in panDiag1_Paint; 17 px covers the heading and the last
                ' border. Three segments (upper bound 6) give 113 px.
                panDiag1.Height = aDiag.GetUpperBound(0) * 16 + 17
                panDiag1.Refresh()
                panDiag2.Refresh()
                If bTuning Then
                    lbReport.Text = "Диаграмма загружена" & vbCrLf & "(с сопутствующими настройками" & vbCrLf & "программы)"
                Else
                    lbReport.Text = "Диаграмма загружена" & vbCrLf & "(без сопутствующих настроек" & vbCrLf & "программы)"
                End If
            Catch
                ' Reached on an unparsable line or a value a control rejects. Any settings read
                ' before the failure stay applied, and aDiag may hold only part of the file, hence
                ' the advice to restart.
                MsgBox("Содержимое файла не соответствует требуемому стандарту. Не исключено, что внутреннее содержимое программы оказалось повреждено. Во избежание недоразумений рекомендуется перезапустить данную программу", _
                        MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, _
                        "Ошибка загрузки")
                FileClose(9)
            End Try

        End If
    End Sub
    ''' <summary>сохранение значений элементов в файл</summary>
    Private Sub subSaveTuning()
        ' The caller must have file 9 open for output. The line order is a contract with
        ' subLoadTuning, which reads the lines back in the same sequence. Adding or moving a line
        ' means changing both routines, and also the count skipped in subVariantsLoadDiagram.
        PrintLine(9, numDecFrom.Maximum.ToString)
        PrintLine(9, numDecFrom.Value.ToString)
        PrintLine(9, numDecTo.Value.ToString)
        PrintLine(9, numThrough.Value.ToString)
        PrintLine(9, numDecFrom.Increment.ToString)
        PrintLine(9, Me.Left.ToString)
        PrintLine(9, Me.Top.ToString)
        PrintLine(9, Me.Height.ToString)
        PrintLine(9, numWorkBegin.Value.ToString)
        PrintLine(9, numWorkEnd.Value.ToString)
        PrintLine(9, numOnly.Value.ToString)
        PrintLine(9, numConst.Value.ToString)
        PrintLine(9, numPlus.Value.ToString)
        PrintLine(9, numMinus.Value.ToString)
        ' Each radio group is stored as the 1-based position of its checked button, which
        ' subLoadTuning feeds straight into Choose.
        If rbHex.Checked Then PrintLine(9, "1") Else PrintLine(9, "2")
        If rbAll.Checked Then PrintLine(9, "1") Else If rbRange.Checked Then PrintLine(9, "2") Else PrintLine(9, "3")
        If rbConst.Checked Then PrintLine(9, "1") Else If rbPlus.Checked Then PrintLine(9, "2") Else PrintLine(9, "3")
        ' Booleans are written as True/False text, which the implicit conversions in subLoadTuning
        ' parse back.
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
    ''' <summary>чтение строк настроек из открытого файла</summary>
    ''' <param name="i">конечный адрес нормального файла. Значение подгружается при первоначальных настройках формы и проверяется при предзагрузке и производном сообщении при загрузке файла</param>
    Private Sub subLoadTuning(ByVal i As Integer)
        ' The maximums are set first, so the address values read next are not rejected for
        ' exceeding the old Maximum. NumericUpDown throws on an out-of-range Value.
        numHexFrom.Maximum = i
        numDecFrom.Maximum = i
        numHexTo.Maximum = i
        numDecTo.Maximum = i
        numDecFrom.Value = CInt(LineInput(9))
        numDecTo.Value = CInt(LineInput(9))
        numThrough.Value = CInt(LineInput(9))
        numDecFrom.Increment = CInt(LineInput(9))
        numDecTo.Increment = numDecFrom.Increment
        ' The hex pair gets 16 raised to the number of decimal digits in the step. For example,
        ' 100 gives log10 = 2, so the hex step is 256, and one click moves the same digit position
        ' in either base. A step that is not a power of ten gives a fractional exponent: 50 yields
        ' about 111.
        numHexFrom.Increment = 16 ^ (Math.Log10(numDecFrom.Increment))
        numHexTo.Increment = numHexFrom.Increment
        Me.Left = LineInput(9)
        Me.Top = LineInput(9)
        Me.Height = LineInput(9)
        numWorkBegin.Value = CInt(LineInput(9))
        numWorkEnd.Value = CInt(LineInput(9))
        numOnly.Value = CInt(LineInput(9))
        numConst.Value = CInt(LineInput(9))
        numPlus.Value = CInt(LineInput(9))
        numMinus.Value = CInt(LineInput(9))
        ' Choose picks the control by the saved 1-based number, and Checked is set through late
        ' binding. Checking a radio button runs its CheckedChanged handler, which enables the
        ' matching spinners. A number outside 1..n makes Choose return Nothing, and the failure
        ' lands in the caller's Catch.
        Choose(CInt(LineInput(9)), rbHex, rbDec).Checked = True
        Choose(CInt(LineInput(9)), rbAll, rbRange, rbOnly).Checked = True
        Choose(CInt(LineInput(9)), rbConst, rbPlus, rbMinus).Checked = True
        chbThrough.Checked = LineInput(9)
        msHex.Checked = LineInput(9)
        ' These flags are held outside the controls and are read by btnPoganka_Click. Restoring
        ' them here carries those choices across sessions.
        bCycle = LineInput(9)
        bRAM = LineInput(9)
        qfnum1 = LineInput(9)
        qfnum2 = LineInput(9)
        qfrb = LineInput(9)
        qfReconstruction = LineInput(9)
        qfHex = LineInput(9)

    End Sub

    '*** взаимодействие между элементами 
#Region "взаимодействия между элементами программы разного характера."
    ''' <summary>связанное изменение полей ввода участка</summary>
    Private Sub numDecFrom_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numDecFrom.KeyUp
        ' Keeps the hex box in step while the user types in the decimal box.
        numHexFrom.Value = numDecFrom.Value
    End Sub
    Private Sub numDecTo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numDecTo.KeyUp
        numHexTo.Value = numDecTo.Value
    End Sub
    Private Sub numHexFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numHexFrom.ValueChanged
        numDecFrom.Value = numHexFrom.Value
    End Sub
    Private Sub numDecFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDecFrom.ValueChanged
        ' Each ValueChanged handler mirrors its value into its partner. The partner's handler then
        ' writes the same value back, and because NumericUpDown raises ValueChanged only when the
        ' value really changes, the echo stops there.
        numHexFrom.Value = numDecFrom.Value
    End Sub
    Private Sub numHexTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numHexTo.ValueChanged
        numDecTo.Value = numHexTo.Value
    End Sub
    Private Sub numDecTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDecTo.ValueChanged
        numHexTo.Value = numDecTo.Value
    End Sub
    Private Sub EnterOnAddressFields(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles numHexFrom.KeyPress, _
    numHexTo.KeyPress, _
    numDecFrom.KeyPress, _
    numDecTo.KeyPress, _
    numThrough.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Pressing Enter in any address or step field runs the same routine as the button.
            Call btnPoganka_Click(sender, e)
        End If
    End Sub
    ''' <summary>выбор валёра «через сколько»</summary>
    Private Sub numThrough_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numThrough.ValueChanged
        ' Chooses the Russian ending after the step number. Numbers ending in 3 take "-им" (3, 23,
        ' 33). 13, like every other number, takes "-ым".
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
    ''' <summary>считаем ли мы только через определённый промежуток</summary>
    Private Sub chbThrough_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbThrough.CheckedChanged
        ' The step spinner is editable only while stepping is on. When it is off, btnPoganka_Click
        ' uses a step of 1.
        numThrough.Enabled = chbThrough.Checked
    End Sub
    ''' <summary>выбор системы исчисления границ области работы и соответствующий этому фокус</summary>
    Private Sub rbHex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHex.CheckedChanged
        ' Both pairs always hold the same values through the sync handlers. Only the pair in the
        ' chosen base is editable, and focus moves to it.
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
    ''' <summary>выбор, по какому принципу выбираются входные значения, и относительный ему фокус</summary>
    Private Sub ChangeGB2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged, rbRange.CheckedChanged, rbOnly.CheckedChanged
        ' Enables only what the chosen value filter needs: nothing for all values, begin and end
        ' for a range, the single spinner for one value.
        If rbAll.Checked = True Then
            numWorkBegin.Enabled = False
            numWorkEnd.Enabled = False
            numOnly.Enabled = False
        Else
            If rbRange.Checked = True Then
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
        End If
    End Sub
    ''' <summary>выбор, каким образом производится изменение методом #3, и относительный ему фокус</summary>
    Private Sub ChangeGB3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbConst.CheckedChanged, rbPlus.CheckedChanged, rbMinus.CheckedChanged
        ' Enables only the spinner for the chosen operation and focuses it, so Enter and typing go
        ' to the value that will be used.
        If rbConst.Checked = True Then
            numConst.Enabled = True
            numPlus.Enabled = False
            numMinus.Enabled = False
            numConst.Focus()
        Else
            If rbPlus.Checked = True Then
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
        End If
    End Sub
#End Region

    '*** ВЫПОЛНЕНИЕ ОСНОВНЫХ ОПЕРАЦИЙ 
#Region "Выполнение основных операций по запоганиванию участка"
    ''' <summary>запоганивание участка</summary>
    ''' <remarks></remarks>
    Private Sub btnPoganka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPoganka.Click
        '*** задание входных переменных
        '* границы участка
        Dim intFromDec As Integer = numDecFrom.Value
        ' Both bounds are inclusive and are used directly as indices into aROM and as file
        ' offsets.
        Dim intToDec As Integer = numDecTo.Value
        If intFromDec > intToDec Then
            MsgBox("Некорректно выставлены границы изменяемого участка", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Ошибка ввода")
            Exit Sub
        End If
        '* которые запоганивать
        Dim intThrough As Integer = 1
        ' The step counts from the region start: offsets 0, step, 2×step and so on. Region
        ' 100..110 with step 4 touches 100, 104 and 108.
        If chbThrough.Checked = True Then intThrough = numThrough.Value
        Dim bytFromVal, bytToVal As Byte
        Dim bytPlusStage, bytPlusBottomBarrier As Byte
        Dim bytMinusStage, bytMinusBottomBarrier As Byte
        ' Bytes outside the inclusive filter range [bytFromVal, bytToVal] are never changed.
        ' Choosing all values gives 0..255.
        If rbRange.Checked = True Then
            bytFromVal = numWorkBegin.Value
            bytToVal = numWorkEnd.Value
        Else
            If rbAll.Checked = True Then
                bytFromVal = 0
                bytToVal = 255
            Else
                bytFromVal = numOnly.Value
                bytToVal = numOnly.Value
            End If
        End If
        ' Equal bounds are allowed only for constant replacement. A single-value range has width
        ' 1, so adding or subtracting within it cannot move a byte anywhere.
        If bytFromVal >= bytToVal Then
            If bytFromVal > bytToVal Then
                MsgBox("Некорректно выставлены границы интервала обрабатываемых значений байт.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Ошибка ввода")
                Exit Sub
            End If
            If rbPlus.Checked = True OrElse rbMinus.Checked = True Then
                MsgBox("При операциях увеличения/уменьшения значений байт результат находится в том же диапазоне, что и обрабатываемые значения. В связи с этим данная операция некорректна. Если необходимо изменить байты с конкретным значением, то воспользуйтесь операцией замены на константу", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Ошибка ввода")
                Exit Sub
            End If
        End If

        '*** основная программа
        Dim bytPoganka(0 To intToDec - intFromDec) As Byte
        Dim i As Integer
        '* загрузка имеющихся байт в итоговый массив
        If bRAM = True Then 'из программы
            For i = intFromDec To intToDec
                bytPoganka(i - intFromDec) = aROM(i)
            Next
        Else 'из файла
            FileOpen(9, myFileName, OpenMode.Binary)
            FileGet(9, bytPoganka, intFromDec + 1) 'сдвигом 1 искажение имеющихся значений в диываторах можно исключить.
            FileClose(9)
        End If
        If rbConst.Checked Then
            For i = 0 To bytPoganka.GetUpperBound(0) Step intThrough
                ' Each stepped byte that falls inside the filter becomes the constant.
                If bytPoganka(i) >= bytFromVal AndAlso bytPoganka(i) <= bytToVal Then bytPoganka(i) = numConst.Value
            Next
        ElseIf rbPlus.Checked Then
            Try
                If bCycle = True Then 'циклический добавляющий метод
                    ' The cyclic add rotates values within the filter range, so results never
                    ' leave it. Example: range 10..19 (width 10) with a step of 13 gives stage 3,
                    ' barrier 17 and wrap amount 7. Then 16 becomes 19, 17 becomes 10, and 19
                    ' becomes 12.
                    bytPlusStage = numPlus.Value Mod (bytToVal - bytFromVal + 1)
                    bytPlusBottomBarrier = bytToVal - bytPlusStage + 1
                    bytMinusStage = bytToVal - bytFromVal - bytPlusStage + 1

                    For i = 0 To bytPoganka.GetUpperBound(0) Step intThrough
                        If bytPoganka(i) >= bytFromVal AndAlso bytPoganka(i) <= bytToVal Then
                            ' Bytes below the barrier can take the full stage without passing
                            ' bytToVal. The rest wrap to the bottom by subtracting width minus
                            ' stage.
                            If bytPoganka(i) < bytPlusBottomBarrier Then
                                bytPoganka(i) += bytPlusStage
                            Else
                                bytPoganka(i) -= bytMinusStage
                            End If

                        End If
                    Next
                Else 'нецикличекий добавляющий метод
                    bytPlusStage = numPlus.Value
                    ' The non-cyclic add clamps at the top instead. With range 10..19 and a step
                    ' of 4, the barrier is 16: 15 becomes 19, and 16 through 19 all become 19.
                    bytPlusBottomBarrier = bytToVal - bytPlusStage + 1
                    For i = 0 To bytPoganka.GetUpperBound(0) Step intThrough
                        If bytPoganka(i) >= bytFromVal AndAlso bytPoganka(i) <= bytToVal Then
                            If bytPoganka(i) < bytPlusBottomBarrier Then
                                bytPoganka(i) += bytPlusStage
                            Else
                                bytPoganka(i) = bytToVal
                            End If
                        End If
                    Next
                End If
            Catch
                ' Reached on overflow. When the step is larger than bytToVal, every matching
                ' byte is set to bytToVal.
                If bytToVal - numPlus.Value + 1 <= 0 Then
                    For i = 0 To bytPoganka.GetUpperBound(0) Step intThrough
                        If bytPoganka(i) >= bytFromVal AndAlso bytPoganka(i) <= bytToVal Then bytPoganka(i) = bytToVal
                    Next
                End If
            End Try
        Else 'то же самое, только уменьшение
            Try
                If bCycle = True Then 'циклический уменьшающий метод
                    ' The cyclic subtract mirrors the add. With range 10..19 and a step of 3, the
                    ' stage is 3, the barrier 12 and the wrap-up amount 7: 13 becomes 10, 12
                    ' becomes 19, and 10 becomes 17.
                    bytMinusStage = numMinus.Value Mod (bytToVal - bytFromVal + 1)
                    bytMinusBottomBarrier = bytFromVal + bytMinusStage - 1
                    bytPlusStage = bytToVal - bytFromVal - bytMinusStage + 1

                    For i = 0 To bytPoganka.GetUpperBound(0) Step intThrough
                        If bytPoganka(i) >= bytFromVal AndAlso bytPoganka(i) <= bytToVal Then
                            ' Bytes above the barrier can step down without passing bytFromVal.
                            ' The others wrap to the top by adding width minus stage.
                            If bytPoganka(i) > bytMinusBottomBarrier Then
                                bytPoganka(i) -= bytMinusStage
                            Else
                                bytPoganka(i) += bytPlusStage
                            End If

                        End If
                    Next
                Else 'нецикличекий уменьшающий метод
                    bytMinusStage = numMinus.Value
                    ' Non-cyclic subtract clamps at the range bottom. If bytFromVal + step reaches
                    ' 256, the Byte overflows and control passes to the Catch.
                    bytMinusBottomBarrier = bytFromVal + bytMinusStage - 1
                    For i = 0 To bytPoganka.GetUpperBound(0) Step intThrough
                        If bytPoganka(i) >= bytFromVal AndAlso bytPoganka(i) <= bytToVal Then
                            ' With range 10..19 and a step of 4, the barrier is 13: 14 becomes 10,
                            ' and 10 through 13 all become 10.
                            If bytPoganka(i) > bytMinusBottomBarrier Then
                                bytPoganka(i) -= bytMinusStage
                            Else
                                bytPoganka(i) = bytFromVal
                            End If
                        End If
                    Next
                End If

            Catch
                ' Reached on overflow. A barrier at or past 255 lies at or above every byte value,
                ' so every matching byte is set to bytFromVal.
                If bytFromVal + numMinus.Value - 1 >= 255 Then
                    For i = 0 To bytPoganka.GetUpperBound(0) Step intThrough
                        If bytPoganka(i) >= bytFromVal AndAlso bytPoganka(i) <= bytToVal Then bytPoganka(i) = bytFromVal
                    Next
                End If
            End Try
        End If
        '* загрузка итогового массива в файл
        FileOpen(9, myFileName, OpenMode.Binary)
        FilePut(9, bytPoganka, intFromDec + 1)
        FileClose(9)

        ' The dialog must stay modal, because the qf values read right after it returns decide
        ' whether the region is restored and which range is offered next.
        Dim frmQuestion As New QuestionForm
        frmQuestion.ShowDialog()
        frmQuestion = Nothing
        If qfReconstruction Then
            ' Restores from aROM, the bytes as first loaded, whatever bRAM says. This undoes this
            ' run in the file, along with any earlier edits to the region.
            For i = intFromDec To intToDec
                bytPoganka(i - intFromDec) = aROM(i)
            Next
            FileOpen(9, myFileName, OpenMode.Binary)
            FilePut(9, bytPoganka, intFromDec + 1)
            FileClose(9)
        End If
        bytPoganka = Nothing
        ' aDiag is not changed here; the panels are only repainted.
        panDiag1.Height = aDiag.GetUpperBound(0) * 16 + 17
        panDiag1.Refresh()
        panDiag2.Refresh()
        Dim strDone As String = "Запоганен участок" & vbCrLf & _
        "с " & numHexFrom.Text & " h (" & intFromDec.ToString & " d)" & vbCrLf & _
        "по " & numHexTo.Text & " h (" & intToDec.ToString & " d)" & vbCrLf
        If chbThrough.Checked Then
            strDone += "только каждый " & intThrough.ToString
            ' Chooses the Russian ordinal ending. 9 to 21 take "-ый". Otherwise the last digit
            ' decides: 2, 6, 7 and 8 take "-ой", 3 takes "-ий", and anything else takes "-ый". So
            ' 22 gives "-ой", 13 gives "-ый", and 43 gives "-ий".
            If intThrough >= 9 AndAlso intThrough <= 21 Then
                strDone += "-ый байт" & vbCrLf
            Else
                Select Case intThrough Mod 10
                    Case 2, 6, 7, 8
                        strDone += "-ой байт" & vbCrLf
                    Case 3
                        strDone += "-ий байт" & vbCrLf
                    Case Else
                        strDone += "-ый байт" & vbCrLf
                End Select
            End If
        Else
            strDone += "обработка сплошная" & vbCrLf
        End If
        If qfReconstruction Then
            strDone += "(участок восстановлен)"
        Else
            strDone += "(участок не восстановлен)"
        End If
        ' Proposes the next region. Case 1 moves to the block right after this one: 100..199 with
        ' qfnum1 = 100 becomes 200..299. Case 2 moves to the block ending just before it: with
        ' qfnum2 = 100, it becomes 0..99. Case 3 zeroes both; other values leave them as they are.
        ' The results must fit the spinners' Minimum and Maximum, or setting Value throws.
        Select Case qfrb
            Case 1
                numDecFrom.Value = intToDec + 1
                numDecTo.Value = intToDec + qfnum1
            Case 2
                numDecTo.Value = intFromDec - 1
                numDecFrom.Value = intFromDec - qfnum2
            Case 3
                numDecFrom.Value = 0
                numDecTo.Value = 0
        End Select
        lbReport.Text = strDone

    End Sub
#End Region

    ''' <summary>выводит дополнительную форму</summary>
    ''' <remarks></remarks>
    Private Sub btnSecondary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSecondary.Click
        Dim frmSecondary As New SecondaryForm
        ' Modal: this form waits until the secondary form closes.
        frmSecondary.ShowDialog()
    End Sub
    '*** ВОССТАНОВЛЕНИЕ ИСХОДНОГО ФАЙЛА
#Region "Восстановление исходного файла"

    ''' <summary>простое сохранение всего ранее заданного массива байт в файл (без учёта предполож-х изменений)</summary>
    Private Sub btnReconstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReconstruction.Click
        FileOpen(9, myFileName, OpenMode.Binary)
        ' Writes the whole loaded copy from the file's first byte, undoing every region change
        ' made since loading.
        FilePut(9, aROM)
        FileClose(9)
        lbReport.Text = "Файл восстановлен"
    End Sub
#End Region
#Region "обработка вывода диаграммы"
    ''' <summary>вывод диаграммы</summary>
    ''' <remarks></remarks>
    Private Sub panDiag1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panDiag1.Paint
        ' Draws each segment as a fixed 32-px box, one under another, whatever its byte length.
        ' The Graphics and Font are created here and disposed at the end.
        Dim grTemp As Graphics = panDiag1.CreateGraphics
        Dim fTemp As Font = New Font("courier", 10)
        grTemp.DrawString("hex            dec", fTemp, Brushes.Black, 6, 0)
        Dim i As Integer
        Dim s As String
        For i = 2 To aDiag.GetUpperBound(0) Step 2
            ' Segment boxes start at y = i × 16 − 16: the first segment (i = 2) at 16, the second
            ' (i = 4) at 48.
            grTemp.DrawRectangle(Pens.Black, 61, i * 16 - 16, 32, 32)
            grTemp.FillRectangle(Choose(aDiag(i - 1), Brushes.DodgerBlue, Brushes.Lime, Brushes.Red, Brushes.Yellow, Brushes.Gray, Brushes.LightGray), 62, i * 16 - 15, 31, 31)
            ' The start address is right-aligned against x = 56, assuming 8 px per character, and
            ' the decimal form goes at x = 94. The end labels use aDiag(i) − 1 because stored
            ' boundaries are exclusive.
            s = Hex(aDiag(i - 2))
            grTemp.DrawString(s, fTemp, Brushes.Black, 56 - s.Length * 8, i * 16 - 18)
            grTemp.DrawString(aDiag(i - 2).ToString, fTemp, Brushes.Black, 94, i * 16 - 18)
            s = Hex(aDiag(i) - 1)
            grTemp.DrawString(s, fTemp, Brushes.Black, 56 - s.Length * 8, 3 + i * 16)
            grTemp.DrawString((aDiag(i) - 1).ToString, fTemp, Brushes.Black, 94, 3 + i * 16)
        Next
        fTemp.Dispose()
        grTemp.Dispose()
    End Sub
    Private Sub panDiag2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panDiag2.Paint
        Dim grTemp As Graphics = panDiag2.CreateGraphics
        Dim HeightOfScale, HeightOfArea, i, AreaPosition, AreaHeight As Integer
        ' The scale is rounded down to a multiple of 20, so its tenth and half-tenth are whole
        ' pixels. A form height of 500 gives 448, then 440, with ticks every 44 px and half-ticks
        ' at 22.
        HeightOfScale = ((Me.Height - 52) \ 20) * 20
        grTemp.DrawRectangle(Pens.Black, 61, 16, 32, HeightOfScale)
        Dim fTemp As Font = New Font("courier", 10)
        grTemp.DrawString("hex            dec", fTemp, Brushes.Black, 6, 0)
        Dim line As String
        ' The last entry is the file length, which is the full height of the scale.
        Dim LengthOfFile As Integer = aDiag(aDiag.GetUpperBound(0))
        HeightOfArea = HeightOfScale - 1
        For i = 2 To aDiag.GetUpperBound(0) Step 2
            ' The segment's top is proportional to its start address. With a file length of 1000
            ' and a scale of 440 (area 439), a segment from 250 to 500 starts at floor(0.25 × 439
            ' + 17) = 126.
            AreaPosition = Math.Floor((CSng(aDiag(i - 2)) / LengthOfFile) * HeightOfArea + 17)
            ' Rounding up gives any segment of nonzero length at least 1 px. The example segment
            ' above gets ceil(109.75) = 110 px.
            AreaHeight = Math.Ceiling((CSng(aDiag(i) - aDiag(i - 2)) / LengthOfFile) * HeightOfArea)
            grTemp.FillRectangle(Choose(aDiag(i - 1), Brushes.DodgerBlue, Brushes.Lime, Brushes.Red, Brushes.Yellow, Brushes.Gray, Brushes.LightGray), 62, AreaPosition, 31, AreaHeight)
            line = Hex(aDiag(i - 2))
            grTemp.DrawString(line, fTemp, Brushes.Black, 56 - line.Length * 8, AreaPosition - 2)
            grTemp.DrawString(aDiag(i - 2).ToString, fTemp, Brushes.Black, 94, AreaPosition - 2)
            line = Hex(aDiag(i) - 1)
            grTemp.DrawString(line, fTemp, Brushes.Black, 56 - line.Length * 8, AreaPosition + AreaHeight - 14)
            grTemp.DrawString((aDiag(i) - 1).ToString, fTemp, Brushes.Black, 94, AreaPosition + AreaHeight - 14)
        Next
        HeightOfArea = HeightOfScale / 10
        ' HeightOfArea is reused as the tick spacing. Ten major ticks run from the top, one per
        ' tenth of the scale, each with a short tick halfway to the next.
        For i = 16 To 9 * HeightOfArea + 16 Step HeightOfArea
            grTemp.DrawLine(Pens.Black, 62, i, 67, i)
            grTemp.DrawLine(Pens.Black, 62, i + HeightOfArea \ 2, 63, i + HeightOfArea \ 2)
        Next
        ' A longer mark at the midpoint of the scale.
        grTemp.DrawLine(Pens.Black, 68, 5 * HeightOfArea + 16, 74, 5 * HeightOfArea + 16)
        fTemp.Dispose()
        grTemp.Dispose()
    End Sub
    Private Sub panDiag2_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panDiag2.SizeChanged
        ' The scale and the label positions depend on the form's height, so the panel is repainted
        ' whenever it is resized.
        panDiag2.Refresh()
    End Sub

#End Region

End Class
