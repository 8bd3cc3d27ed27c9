''' <summary>Values shared by MainForm, QuestionForm and SecondaryForm, and the program's start.</summary>
Module DataModule
    ''' <summary>The copy of the file taken at load.</summary>
    Public aROM() As Byte
    ''' <summary>The diagram: region starts alternating with colour indexes, ending with the file length.</summary>
    ''' <remarks>Holds one element before a file is loaded, so the Paint handlers draw no region.</remarks>
    Public aDiag() As Integer = {0}
    ''' <summary>The loaded file's full path.</summary>
    Public myFileName As String
    ''' <summary>True: increase and decrease wrap inside the value range; False: they stop at its ends.</summary>
    Public bCycle As Boolean
    ''' <summary>True: the source bytes come from aROM; False: from the file on disk.</summary>
    Public bRAM As Boolean
    ''' <summary>QuestionForm's steps forward and back; its fields' Minimum is 1.</summary>
    Public qfnum1 As Integer = 1
    Public qfnum2 As Integer = 1
    ''' <summary>QuestionForm's address choice: 1 forward, 2 back, 3 zero, 4 leave.</summary>
    Public qfrb As Integer = 4
    ''' <summary>QuestionForm's "restore the changed range".</summary>
    Public qfReconstruction As Boolean
    ''' <summary>QuestionForm shows its steps in hex.</summary>
    Public qfHex As Boolean

    ''' <summary>Runs the default instance of MainForm, which QuestionForm and SecondaryForm read.</summary>
    <STAThread()> _
    Sub Main()
        Application.Run(MainForm)
    End Sub
End Module
