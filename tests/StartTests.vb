''' <summary>Start, load a file, exit, linked fields.</summary>
<TestFixture>
Public Class StartTests
    <TearDown>
    Public Sub Close()
        Finish()
    End Sub

    <Test>
    Public Sub StartWithoutFirstValuesWarnsAndKeepsTheDesignersValues()
        Assert.That(Start(Nothing, Press("OK")), [Is].EqualTo({"Ошибка загрузки"}))
        Assert.That(Window.Visible)
        Assert.That(Window.numDecFrom.Maximum, [Is].EqualTo(100))
        Assert.That(Window.rbPlus.Checked And Window.rbRange.Checked And Window.rbHex.Checked)
        Assert.That(Window.btnPoganka.Enabled, [Is].False)
        Assert.That(Window.strDirectoryPath, [Is].EqualTo(Folder))
    End Sub

    <Test>
    Public Sub StartReadsTheSettingsThatTheProgramSaved()
        Start(Nothing, Press("OK"))
        Window.numDecFrom.Value = 40
        Window.numDecTo.Value = 90
        Window.rbDec.Checked = True
        Window.rbOnly.Checked = True
        Window.numOnly.Value = 7
        Window.rbMinus.Checked = True
        Window.chbThrough.Checked = True
        Window.numThrough.Value = 5
        Window.msHex.PerformClick()
        qfrb = 2
        Run(Sub() Window.msSaveTuning.PerformClick(), Press("OK"))
        Dim saved As String = File.ReadAllText(Path.Combine(Folder, "FirstValues.vp"))
        Finish()

        Assert.That(Start(saved), [Is].Empty)
        Assert.That(Window.numDecFrom.Value, [Is].EqualTo(40))
        Assert.That(Window.numHexTo.Value, [Is].EqualTo(90))
        Assert.That(Window.rbDec.Checked And Window.rbOnly.Checked And Window.rbMinus.Checked)
        Assert.That(Window.numOnly.Value, [Is].EqualTo(7))
        Assert.That(Window.chbThrough.Checked And Window.msHex.Checked)
        Assert.That(Window.numThrough.Value, [Is].EqualTo(5))
        Assert.That(qfrb, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub StartWithAMalformedFirstValuesWarns()
        Assert.That(Start("100" & vbCrLf & "abc" & vbCrLf, Press("OK")), [Is].EqualTo({"Ошибка загрузки"}))
    End Sub

    <Test>
    Public Sub LoadingAFileSetsTheAddressMaximaTheDiagramAndTheReport()
        Start(Nothing, Press("OK"))
        Dim bytes() As Byte = Enumerable.Range(0, 32).Select(Function(i) CByte(i)).ToArray()
        Dim file As String = Load("data.bin", bytes)
        For Each field As NumericUpDown In {Window.numHexFrom, Window.numDecFrom, Window.numHexTo, Window.numDecTo}
            Assert.That(field.Maximum, [Is].EqualTo(31))
        Next
        Assert.That(aROM, [Is].EqualTo(bytes))
        Assert.That(myFileName, [Is].EqualTo(file))
        Assert.That(aDiag, [Is].EqualTo({0, 6, 32}))
        Assert.That(Window.lbReport.Text, [Is].EqualTo("Файл загружен"))
        Assert.That(Window.btnPoganka.Enabled And Window.btnReconstruction.Enabled And Window.gb1.Enabled And Window.msSaveDiag.Enabled)
    End Sub

    <Test>
    Public Sub AnEmptyFileIsRefused()
        Start(Nothing, Press("OK"))
        Load("empty.bin", {}, Press("OK"))
        Assert.That(aROM, [Is].Null)
        Assert.That(Window.btnPoganka.Enabled, [Is].False)
        Assert.That(Window.numDecTo.Maximum, [Is].EqualTo(100))
    End Sub

    <Test>
    Public Sub FieldsFollowEachOtherAndTheRadioButtonsEnableTheirFields()
        Start(Nothing, Press("OK"))
        Load("data.bin", New Byte(99) {})
        Window.numHexFrom.Value = 20
        Assert.That(Window.numDecFrom.Value, [Is].EqualTo(20))
        Window.numDecTo.Value = 30
        Assert.That(Window.numHexTo.Value, [Is].EqualTo(30))
        Window.rbDec.Checked = True
        Assert.That(Window.numDecFrom.Enabled And Window.numDecTo.Enabled And Not Window.numHexFrom.Enabled And Not Window.numHexTo.Enabled)
        Window.rbAll.Checked = True
        Assert.That(Not Window.numWorkBegin.Enabled And Not Window.numWorkEnd.Enabled And Not Window.numOnly.Enabled)
        Window.rbOnly.Checked = True
        Assert.That(Window.numOnly.Enabled And Not Window.numWorkBegin.Enabled)
        Window.rbConst.Checked = True
        Assert.That(Window.numConst.Enabled And Not Window.numPlus.Enabled And Not Window.numMinus.Enabled)
        Window.rbMinus.Checked = True
        Assert.That(Window.numMinus.Enabled And Not Window.numConst.Enabled)
        Window.chbThrough.Checked = True
        Assert.That(Window.numThrough.Enabled)
        Dim suffixes As New Dictionary(Of Integer, String) From {{3, "-им"}, {13, "-ым"}, {23, "-им"}, {4, "-ым"}}
        For Each pair In suffixes
            Window.numThrough.Value = pair.Key
            Assert.That(Window.lbThrough.Text, [Is].EqualTo(pair.Value), pair.Key.ToString())
        Next
    End Sub

    <Test>
    Public Sub ExitClosesTheMainWindow()
        Start(Nothing, Press("OK"))
        Dim shown As MainForm = Window
        shown.msClose.PerformClick()
        Assert.That(shown.IsDisposed)
    End Sub
End Class
