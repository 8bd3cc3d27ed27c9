''' <summary>The diagram menu, Дополнительно…, the start-up settings, hex byte values, about.</summary>
<TestFixture>
Public Class MenuTests
    Inherits ProgramTests

    ''' <summary>Loads a file of length bytes and marks 20..39 blue in the diagram.</summary>
    Private Sub LoadAndMark(length As Integer)
        Window.rbConst.Checked = True
        Load("data.bin", New Byte(length - 1) {})
        Window.rbAll.Checked = True
        Window.numDecFrom.Value = 20
        Window.numDecTo.Value = 39
        Run(Sub() Window.btnPoganka.PerformClick(), Press("Искомые данные исказились"))
    End Sub

    ''' <summary>Диаграмма → Сохранить диаграмму into file.</summary>
    Private Sub SaveDiagram(file As String)
        Run(Sub() Window.msSaveDiag.PerformClick(), PickFile(file))
    End Sub

    <Test>
    Public Sub ADiagramIsSavedAndLoadedWithOrWithoutItsSettings()
        LoadAndMark(100)
        Window.numConst.Value = 7
        Dim file As String = Path.Combine(Folder, "saved.vpDiag")
        SaveDiagram(file)
        Dim lines() As String = IO.File.ReadAllLines(file)
        Assert.That(lines.Length, [Is].EqualTo(26 + 7))
        Assert.That(lines(0), [Is].EqualTo("99"))
        Assert.That(lines.Skip(26), [Is].EqualTo({"0", "6", "20", "1", "40", "6", "100"}))
        Assert.That(Window.lbReport.Text, [Is].EqualTo("Диаграмма сохранена в файл" & vbCrLf & file))

        Window.numDecFrom.Value = 60
        Window.numDecTo.Value = 69
        Run(Sub() Window.btnPoganka.PerformClick(), Press("Работа файла парализована"))
        Window.numConst.Value = 9
        Run(Sub() Window.msLoadDiagWithout.PerformClick(), PickFile(file))
        Assert.That(aDiag, [Is].EqualTo({0, 6, 20, 1, 40, 6, 100}))
        Assert.That(Window.panDiag1.Height, [Is].EqualTo(6 * 16 + 17))
        Assert.That(Window.numConst.Value, [Is].EqualTo(9))
        StringAssert.Contains("без сопутствующих настроек", Window.lbReport.Text)

        aDiag = {0, 6, 100}
        Run(Sub() Window.msLoadDiagWith.PerformClick(), PickFile(file))
        Assert.That(aDiag, [Is].EqualTo({0, 6, 20, 1, 40, 6, 100}))
        Assert.That(Window.numConst.Value, [Is].EqualTo(7))
        Assert.That({Window.numDecFrom.Value, Window.numDecTo.Value}, [Is].EqualTo({20, 39}))
        StringAssert.Contains("с сопутствующими настройками", Window.lbReport.Text)
    End Sub

    <Test>
    Public Sub ADiagramForAnotherLengthOrAMalformedOneIsRefused()
        LoadAndMark(100)
        Dim file As String = Path.Combine(Folder, "saved.vpDiag")
        SaveDiagram(file)
        Load("short.bin", New Byte(49) {})
        Assert.That(Run(Sub() Window.msLoadDiagWith.PerformClick(), PickFile(file), Press("OK")), [Has].Member("Ошибка загрузки"))
        Assert.That(aDiag, [Is].EqualTo({0, 6, 50}), "another length")

        Dim malformed As String = Path.Combine(Folder, "malformed.vpDiag")
        IO.File.WriteAllLines(malformed, {"49", "abc"})
        Assert.That(Run(Sub() Window.msLoadDiagWithout.PerformClick(), PickFile(malformed), Press("OK")), [Has].Member("Ошибка загрузки"))
        Assert.That(Window.lbReport.Text, [Is].EqualTo("Файл загружен"), "malformed")
    End Sub

    <Test>
    Public Sub ADiagramLoadsForAnyLengthWhileNoFileIsLoaded()
        LoadAndMark(100)
        Dim file As String = Path.Combine(Folder, "saved.vpDiag")
        SaveDiagram(file)
        Finish()
        Start(Nothing, Press("OK"))
        Run(Sub() Window.msLoadDiagWith.PerformClick(), PickFile(file))
        Assert.That(aDiag, [Is].EqualTo({0, 6, 20, 1, 40, 6, 100}))
        Assert.That(Window.numDecTo.Maximum, [Is].EqualTo(99))
    End Sub

    <Test>
    Public Sub MoreSettingsAreAppliedOnlyWithAccept()
        Dim choose = Function(accept As Boolean) As Action(Of Form)
                         Return Sub(dialog)
                                    Dim secondary As SecondaryForm = CType(dialog, SecondaryForm)
                                    secondary.rbCycle.Checked = True
                                    secondary.rbRAM.Checked = True
                                    secondary.rbStep100.Checked = True
                                    If accept Then secondary.btnOK.PerformClick() Else secondary.btnCancel.PerformClick()
                                End Sub
                     End Function
        Run(Sub() Window.btnSecondary.PerformClick(), choose(False))
        Assert.That(bCycle Or bRAM, [Is].False)
        Assert.That(Window.numDecFrom.Increment, [Is].EqualTo(1))
        Run(Sub() Window.btnSecondary.PerformClick(), choose(True))
        Assert.That(bCycle And bRAM)
        Assert.That({Window.numDecFrom.Increment, Window.numDecTo.Increment}, [Is].EqualTo({100, 100}))
        Assert.That({Window.numHexFrom.Increment, Window.numHexTo.Increment}, [Is].EqualTo({256, 256}))
        Dim shown As Boolean
        Run(Sub() Window.btnSecondary.PerformClick(),
            Sub(dialog)
                Dim secondary As SecondaryForm = CType(dialog, SecondaryForm)
                shown = secondary.rbCycle.Checked And secondary.rbRAM.Checked And secondary.rbStep100.Checked
                secondary.rbFreeze.Checked = True
                secondary.rbROM.Checked = True
                secondary.rbStep100000.Checked = True
                secondary.btnOK.PerformClick()
            End Sub)
        Assert.That(shown, "the dialog shows the settings in force")
        Assert.That(bCycle Or bRAM, [Is].False)
        Assert.That({Window.numDecTo.Increment, Window.numHexTo.Increment}, [Is].EqualTo({100000, 1048576}))
    End Sub

    <Test>
    Public Sub TheStartUpSettingsAreSavedIntoTheStartFolderAfterTheQuestion()
        Dim target As String = Path.Combine(Folder, "FirstValues.vp")
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Assert.That(Run(Sub() Window.msSaveTuning.PerformClick(), Press("Cancel")), [Is].EqualTo({"Перезаписать загрузочный файл?"}))
        Assert.That(IO.File.Exists(target), [Is].False)
        Window.numThrough.Value = 4
        Run(Sub() Window.msSaveTuning.PerformClick(), Press("OK"))
        Dim lines() As String = IO.File.ReadAllLines(target)
        Assert.That(lines.Length, [Is].EqualTo(26))
        Assert.That(lines(3), [Is].EqualTo("4"))
        Assert.That(Window.lbReport.Text, [Is].EqualTo("Настройки сохранены"))
    End Sub

    <Test>
    Public Sub ByteValuesSwitchBetweenHexAndDec()
        Dim fields() As NumericUpDown = {Window.numWorkBegin, Window.numWorkEnd, Window.numOnly, Window.numConst, Window.numPlus, Window.numMinus}
        Dim labels() As Label = {Window.lbWorkBegin, Window.lbWorkEnd, Window.lbOnly, Window.lbConst, Window.lbPlus, Window.lbMinus}
        Window.msHex.PerformClick()
        Assert.That(fields.All(Function(f) f.Hexadecimal))
        Assert.That(labels.Select(Function(l) l.Text), [Is].EqualTo({"h  до", "h  (включительно)", "h", "h  (const)", "h", "h"}))
        Window.msHex.PerformClick()
        Assert.That(fields.Any(Function(f) f.Hexadecimal), [Is].False)
        Assert.That(labels.Select(Function(l) l.Text), [Is].EqualTo({"d  до", "d  (включительно)", "d", "d  (const)", "d", "d"}))
    End Sub

    <Test>
    Public Sub AboutShowsItsMessage()
        Assert.That(Run(Sub() Window.msHelp.PerformClick(), Press("OK")), [Is].EqualTo({"Справочная информация"}))
    End Sub
End Class
