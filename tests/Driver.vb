''' <summary>Runs the program's main window as a user does, in a folder of its own, and answers the dialogs it opens.</summary>
Module Driver
    ''' <summary>The folder the program was started in.</summary>
    Public Folder As String

    ''' <summary>The program's main window: the default instance that QuestionForm and SecondaryForm read.</summary>
    ReadOnly Property Window As MainForm
        Get
            Return Global.VisualPoganka.My.MyProject.Forms.MainForm
        End Get
    End Property

    ''' <summary>Starts the program in a new folder, holding FirstValues.vp with firstValues when that is given.</summary>
    Function Start(firstValues As String, ParamArray answers() As Action(Of Form)) As List(Of String)
        Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        If firstValues IsNot Nothing Then File.WriteAllText(Path.Combine(Folder, "FirstValues.vp"), firstValues)
        Directory.SetCurrentDirectory(Folder)
        ' The shared values start as a new process has them.
        aROM = Nothing : aDiag = {0} : myFileName = Nothing : bCycle = False : bRAM = False
        qfnum1 = 1 : qfnum2 = 1 : qfrb = 4 : qfReconstruction = False : qfHex = False
        Return Run(Sub() Window.Show(), answers)
    End Function

    ''' <summary>Closes the main window, as ending the program does.</summary>
    Sub Finish()
        Global.VisualPoganka.My.MyProject.Forms.MainForm = Nothing
    End Sub

    ''' <summary>Writes bytes into the start folder under name and loads it with Файл → Загрузить файл.</summary>
    Function Load(name As String, bytes() As Byte, ParamArray answers() As Action(Of Form)) As String
        Dim file As String = Path.Combine(Folder, name)
        IO.File.WriteAllBytes(file, bytes)
        Run(Sub() Window.msLoad.PerformClick(), {PickFile(file)}.Concat(answers).ToArray())
        Return file
    End Function

    ''' <summary>Runs act, answering each dialog that it opens with the next answer; returns the dialogs' captions.</summary>
    Function Run(act As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim captions As New List(Of String)
        Dim seen As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(
                                       Function(f) f.Visible AndAlso Not TypeOf f Is MainForm AndAlso Not seen.Contains(f))
                                   If dialog Is Nothing Then Return
                                   seen.Add(dialog)
                                   captions.Add(dialog.Text)
                                   If captions.Count <= answers.Length Then answers(captions.Count - 1)(dialog) Else dialog.Close()
                               End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        Assert.That(captions.Count, [Is].EqualTo(answers.Length), "dialogs: " & String.Join(" | ", captions))
        Return captions
    End Function

    ''' <summary>Presses the dialog's button that reads text.</summary>
    Function Press(text As String) As Action(Of Form)
        Return Sub(dialog) Controls(Of Button)(dialog).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    ''' <summary>Types file into a file dialog's "File name:" box and presses Open or Save.</summary>
    Function PickFile(file As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim label As Label = Controls(Of Label)(dialog).First(Function(l) l.Text = "File name:")
                   Controls(Of ComboBox)(dialog).First(Function(c) c.Top = label.Top).Text = file
                   Controls(Of Button)(dialog).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Answers Дополнительно…: cyclic or clamped, the load-time copy or the file on disk as source, then Принять.</summary>
    Function Settings(cyclic As Boolean, copy As Boolean) As Action(Of Form)
        Return Sub(dialog)
                   Dim secondary As SecondaryForm = CType(dialog, SecondaryForm)
                   If cyclic Then secondary.rbCycle.Checked = True Else secondary.rbFreeze.Checked = True
                   If copy Then secondary.rbRAM.Checked = True Else secondary.rbROM.Checked = True
                   secondary.btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>Every control of type T inside parent, at any depth.</summary>
    Function Controls(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) Controls(Of T)(c).Concat(If(TypeOf c Is T, {CType(c, T)}, {})))
    End Function
End Module

''' <summary>Tests that start on the program's main window, started without FirstValues.vp, and close it after.</summary>
Public MustInherit Class ProgramTests
    <SetUp>
    Public Sub Open()
        Start(Nothing, Press("OK"))
    End Sub

    <TearDown>
    Public Sub Close()
        Finish()
    End Sub
End Class
