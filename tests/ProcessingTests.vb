''' <summary>Processing a range, the question that follows, restoring the file.</summary>
<TestFixture>
Public Class ProcessingTests
    Inherits ProgramTests

    ''' <summary>The answer that leaves the diagram as it is.</summary>
    Private ReadOnly Leave As Action(Of Form) = Press("Не вносить изменений в диаграмму")
    ''' <summary>The bytes 0 to 255, one each.</summary>
    Private ReadOnly Values() As Byte = Enumerable.Range(0, 256).Select(Function(v) CByte(v)).ToArray()

    ''' <summary>Sets the address fields and presses "Запоганить участок".</summary>
    Private Function Process(first As Integer, last As Integer, ParamArray answers() As Action(Of Form)) As List(Of String)
        Window.numDecFrom.Value = first
        Window.numDecTo.Value = last
        Return Run(Sub() Window.btnPoganka.PerformClick(), answers)
    End Function

    ''' <summary>Loads Values, processes all of it with values low..high as the filter, and returns the file's bytes.</summary>
    Private Function Change(low As Integer, high As Integer) As Byte()
        Dim file As String = Load("data.bin", Values)
        Window.numWorkBegin.Value = low
        Window.numWorkEnd.Value = high
        Process(0, 255, Leave)
        Return IO.File.ReadAllBytes(file)
    End Function

    ''' <summary>Values with each byte from low to high mapped by rule.</summary>
    Private Function Expected(low As Integer, high As Integer, rule As Func(Of Integer, Integer)) As Byte()
        Return Values.Select(Function(v) CByte(If(v >= low AndAlso v <= high, rule(v), v))).ToArray()
    End Function

    <Test>
    Public Sub AConstantReplacesTheRangesBytesAndTheReportSaysSo()
        Window.rbConst.Checked = True
        Window.numConst.Value = 200
        Dim file As String = Load("data.bin", Values)
        Window.rbAll.Checked = True
        Assert.That(Process(16, 31, Leave), [Is].EqualTo({"Введите информацию для построения диаграммы"}))
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo(Expected(16, 31, Function(v) 200)))
        Assert.That(Window.lbReport.Text, [Is].EqualTo("Запоганен участок" & vbCrLf & "с 10 h (16 d)" & vbCrLf & "по 1F h (31 d)" & vbCrLf &
                                                     "обработка сплошная" & vbCrLf & "(участок не восстановлен)"))
    End Sub

    <Test>
    Public Sub AnIncreaseClampsAtTheTopOrWrapsInsideTheRange()
        Window.numPlus.Value = 5
        Assert.That(Change(10, 19), [Is].EqualTo(Expected(10, 19, Function(v) Math.Min(v + 5, 19))), "clamped")
        Window.numPlus.Value = 10
        Assert.That(Change(0, 9), [Is].EqualTo(Expected(0, 9, Function(v) 9)), "clamped, step above the top")
        Run(Sub() Window.btnSecondary.PerformClick(), Settings(True, False))
        Window.numPlus.Value = 13
        Assert.That(Change(10, 19), [Is].EqualTo(Expected(10, 19, Function(v) 10 + (v - 10 + 13) Mod 10)), "cyclic")
    End Sub

    <Test>
    Public Sub ADecreaseClampsAtTheBottomOrWrapsInsideTheRange()
        Window.rbMinus.Checked = True
        Window.numMinus.Value = 3
        Assert.That(Change(10, 19), [Is].EqualTo(Expected(10, 19, Function(v) Math.Max(v - 3, 10))), "clamped")
        Window.numMinus.Value = 10
        Assert.That(Change(246, 255), [Is].EqualTo(Expected(246, 255, Function(v) 246)), "clamped, barrier at 255")
        Run(Sub() Window.btnSecondary.PerformClick(), Settings(True, False))
        Window.numMinus.Value = 3
        Assert.That(Change(10, 19), [Is].EqualTo(Expected(10, 19, Function(v) 10 + (v - 10 + 7) Mod 10)), "cyclic")
    End Sub

    <Test>
    Public Sub TheValueFilterAndTheStepPickTheBytes()
        Dim bytes() As Byte = {5, 6, 5, 7, 5, 5, 8, 5, 9, 5}
        Window.rbConst.Checked = True
        Window.numConst.Value = 99
        Dim file As String = Load("data.bin", bytes)
        Window.rbOnly.Checked = True
        Window.numOnly.Value = 5
        Process(1, 9, Leave)
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo({5, 6, 99, 7, 99, 99, 8, 99, 9, 99}), "one value")
        Window.rbRange.Checked = True
        Window.numWorkBegin.Value = 7
        Window.numWorkEnd.Value = 8
        Process(0, 9, Leave)
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo({5, 6, 99, 99, 99, 99, 99, 99, 9, 99}), "a range")
        Window.rbAll.Checked = True
        Window.numConst.Value = 0
        Window.chbThrough.Checked = True
        Window.numThrough.Value = 3
        Process(2, 9, Leave)
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo({5, 6, 0, 99, 99, 0, 99, 99, 0, 99}), "all values, every third byte")
        StringAssert.Contains("только каждый 3-ий байт", Window.lbReport.Text)
    End Sub

    <Test>
    Public Sub TheSourceIsTheFileOnDiskOrTheLoadTimeCopy()
        Window.rbAll.Checked = True
        Window.numPlus.Value = 1
        Dim file As String = Load("data.bin", {1, 2, 3})
        Process(0, 2, Leave)
        Process(0, 2, Leave)
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo({3, 4, 5}), "the disk file builds on earlier changes")
        Run(Sub() Window.btnSecondary.PerformClick(), Settings(False, True))
        Process(0, 2, Leave)
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo({2, 3, 4}), "the load-time copy does not")
    End Sub

    <Test>
    Public Sub WrongInputIsRefusedAndLeavesTheFile()
        Window.rbConst.Checked = True
        Dim file As String = Load("data.bin", Values)
        Window.rbAll.Checked = True
        Assert.That(Process(20, 10, Press("OK")), [Is].EqualTo({"Ошибка ввода"}), "from above to")
        Window.rbRange.Checked = True
        Window.numWorkBegin.Value = 20
        Window.numWorkEnd.Value = 10
        Assert.That(Process(0, 255, Press("OK")), [Is].EqualTo({"Ошибка ввода"}), "values upside down")
        Window.rbOnly.Checked = True
        For Each operation As RadioButton In {Window.rbPlus, Window.rbMinus}
            operation.Checked = True
            Assert.That(Process(0, 255, Press("OK")), [Is].EqualTo({"Ошибка ввода"}), operation.Text & " one value")
        Next
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo(Values))
    End Sub

    <Test>
    Public Sub AColourSplitsAndMergesTheDiagramsRegions()
        Window.rbConst.Checked = True
        Load("data.bin", New Byte(99) {})
        Window.rbAll.Checked = True
        Process(20, 39, Leave)
        Assert.That(aDiag, [Is].EqualTo({0, 6, 100}), "no change")
        Process(20, 39, Press("Искомые данные исказились"))
        Assert.That(aDiag, [Is].EqualTo({0, 6, 20, 1, 40, 6, 100}), "a range inside a region")
        Assert.That(Window.panDiag1.Height, [Is].EqualTo(6 * 16 + 17))
        Process(40, 59, Press("Искомые данные исказились"))
        Assert.That(aDiag, [Is].EqualTo({0, 6, 20, 1, 60, 6, 100}), "beside a region of the same colour")
        Process(0, 19, Press("Работа файла парализована"))
        Assert.That(aDiag, [Is].EqualTo({0, 3, 20, 1, 60, 6, 100}), "at the start")
        Process(10, 99, Press("Искомые данные не проявились"))
        Assert.That(aDiag, [Is].EqualTo({0, 3, 10, 2, 100}), "over several regions to the end")
        Process(0, 99, Press("Что-то неясное, затрудняюсь сказать".Replace(", ", "," & vbCrLf)))
        Assert.That(aDiag, [Is].EqualTo({0, 5, 100}), "the whole file")
        Process(50, 50, Press("Нужно будет перепроверить с другими настройками"))
        Assert.That(aDiag, [Is].EqualTo({0, 5, 50, 4, 51, 5, 100}), "one byte")
    End Sub

    <Test>
    Public Sub TheAddressChoiceMovesTheAddressFields()
        Window.rbConst.Checked = True
        Load("data.bin", New Byte(99) {})
        Window.rbAll.Checked = True
        Dim choices As New Dictionary(Of Action(Of QuestionForm), Integer()) From {
            {Sub(q) q.rb1.Checked = True, {40, 49}}, {Sub(q) q.rb2.Checked = True, {15, 19}},
            {Sub(q) q.rb3.Checked = True, {0, 0}}, {Sub(q) q.rb4.Checked = True, {20, 39}}}
        For Each choice In choices
            Process(20, 39, Sub(dialog)
                                Dim question As QuestionForm = CType(dialog, QuestionForm)
                                choice.Key.Invoke(question)
                                question.num1.Value = 10
                                question.num2.Value = 5
                                question.btnNone.PerformClick()
                            End Sub)
            Assert.That({Window.numDecFrom.Value, Window.numDecTo.Value}, [Is].EqualTo(choice.Value))
            Assert.That({Window.numHexFrom.Value, Window.numHexTo.Value}, [Is].EqualTo(choice.Value))
        Next
        Dim hex As Boolean
        For Each shown As Boolean In {False, True}
            Process(20, 39, Sub(dialog)
                                Dim question As QuestionForm = CType(dialog, QuestionForm)
                                hex = question.num1.Hexadecimal
                                question.rbHex.Checked = True
                                question.btnNone.PerformClick()
                            End Sub)
            Assert.That(hex, [Is].EqualTo(shown), "steps shown in hex once chosen")
        Next
    End Sub

    <Test>
    Public Sub TheChangedRangeOrTheWholeFileIsRestoredFromTheLoadTimeCopy()
        Window.rbConst.Checked = True
        Window.numConst.Value = 7
        Dim file As String = Load("data.bin", Values)
        Window.rbAll.Checked = True
        Process(10, 19, Sub(dialog)
                            CType(dialog, QuestionForm).chb1.Checked = True
                            Leave(dialog)
                        End Sub)
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo(Values), "the range")
        StringAssert.EndsWith("(участок восстановлен)", Window.lbReport.Text)
        Process(10, 19, Leave)
        Process(100, 199, Leave)
        Window.btnReconstruction.PerformClick()
        Assert.That(IO.File.ReadAllBytes(file), [Is].EqualTo(Values), "the file")
        Assert.That(Window.lbReport.Text, [Is].EqualTo("Файл восстановлен"))
    End Sub
End Class
