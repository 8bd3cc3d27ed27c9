Public Class QuestionForm
    Dim NewColor As Integer = 0 '0-ничего не сделано, 1-синий и проч.
    Dim vDecFrom As Integer = MainForm.numDecFrom.Value
    Dim vDecTo As Integer = MainForm.numDecTo.Value

    Private Sub QuestionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MaxByte As Integer = aROM.GetUpperBound(0)
        If vDecTo = MaxByte Then
            rb1.Visible = False
            num1.Visible = False
            lb1.Visible = False
            num1.Maximum = qfnum1
            num1.Value = qfnum1
            If qfrb = 1 Then qfrb = 4
        Else
            If qfnum1 <= MaxByte - vDecTo Then
                num1.Maximum = MaxByte - vDecTo
                num1.Value = qfnum1
            Else
                num1.Maximum = MaxByte - vDecTo
                num1.Value = num1.Maximum
            End If
        End If
        If vDecFrom = 0 Then
            rb2.Visible = False
            num2.Visible = False
            lb2.Visible = False
            num2.Maximum = qfnum2
            num2.Value = qfnum2
            If qfrb = 2 Then qfrb = 4
        Else
            If qfnum2 <= vDecFrom Then
                num2.Maximum = vDecFrom
                num2.Value = qfnum2
            Else
                num2.Maximum = vDecFrom
                num2.Value = vDecFrom
            End If
        End If
        Choose(qfrb, rb1, rb2, rb3, rb4).Checked = True

        If qfHex Then
            rbHex.Checked = True
        Else
            rbDec.Checked = True
            num1.Increment = MainForm.numDecFrom.Increment
            num2.Increment = num1.Increment
        End If
        chb1.Checked = qfReconstruction
        lbNews.Text = "Изменён интервал с " & MainForm.numHexFrom.Text & " h (" & vDecFrom.ToString _
            & " d) по " & MainForm.numHexTo.Text & " h (" & vDecTo.ToString & " d) файла" _
            & vbNewLine & myFileName & vbNewLine & "(индекс последнего байта " & Hex(MaxByte) & " h (" + MaxByte.ToString & " d)"
    End Sub

    Private Sub rbHex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbHex.CheckedChanged
        If rbHex.Checked Then
            num1.Hexadecimal = True
            num2.Hexadecimal = True
            lb1.Text = "h"
            lb2.Text = "h"
            num1.Increment = MainForm.numHexFrom.Increment
        Else
            num1.Hexadecimal = False
            num2.Hexadecimal = False
            lb1.Text = "d"
            lb2.Text = "d"
            num1.Increment = MainForm.numDecFrom.Increment
        End If
        num2.Increment = num1.Increment
    End Sub

    Private Sub rbsAddress_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged, rb2.CheckedChanged, rb3.CheckedChanged, rb4.CheckedChanged
        If rb1.Checked Then
            num1.Enabled = True
            num2.Enabled = False
            num1.Focus()
        ElseIf rb2.Checked Then
            num1.Enabled = False
            num2.Enabled = True
            num2.Focus()
        ElseIf rb3.Checked Then
            num1.Enabled = False
            num2.Enabled = False
        Else
            num1.Enabled = False
            num2.Enabled = False
        End If
    End Sub

    Private Sub btnBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlue.Click
        NewColor = 1
        Me.Close()
    End Sub

    Private Sub btnGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGreen.Click
        NewColor = 2
        Me.Close()
    End Sub

    Private Sub btnRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRed.Click
        NewColor = 3
        Me.Close()
    End Sub

    Private Sub btnYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYellow.Click
        NewColor = 4
        Me.Close()
    End Sub

    Private Sub btnGrey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrey.Click
        NewColor = 5
        Me.Close()
    End Sub

    Private Sub btnNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNone.Click
        Me.Close()
    End Sub

    Private Sub QuestionForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not NewColor = 0 Then
            Dim temp(aDiag.GetUpperBound(0) + 4) As Integer
            Dim j As Integer = 0
            Dim bNewNotPlaced As Boolean = True 'проверка - поиск лишь 1го старого цвета
            For i As Integer = 2 To aDiag.GetUpperBound(0) Step 2

                If aDiag(i) < vDecFrom Then
                    temp(j + 1) = aDiag(i - 1)
                    temp(j + 2) = aDiag(i)
                    j += 2
                ElseIf bNewNotPlaced Then 'если в этом блоке будет диапазон ненужного цвета - то он будет вырезан
                    If Not vDecFrom = 0 Then 'проверка 1го цвета (нед.) на наличие в диаграмме и присоединения к нему в фикс. цвета
                        temp(j + 1) = aDiag(i - 1)
                        temp(j + 2) = vDecFrom
                        j += 2
                    End If
                    temp(j + 1) = NewColor
                    temp(j + 2) = vDecTo + 1
                    j += 2
                    i -= 2
                    bNewNotPlaced = False
                Else

                    If aDiag(i) > vDecTo + 1 Then 'если в этом блоке остатки диапазона ненужного цвета - то из будет присоединён к предыдущему
                        temp(j + 1) = aDiag(i - 1)
                        temp(j + 2) = aDiag(i)
                        j += 2

                    End If

                End If

            Next i

            ReDim aDiag(temp.GetUpperBound(0))
            aDiag(0) = 0
            aDiag(1) = temp(1)
            aDiag(2) = temp(2)
            Dim j2 As Integer = 2
            For i As Integer = 3 To j - 1 Step 2
                If temp(i) = aDiag(j2 - 1) Then
                    aDiag(j2) = temp(i + 1)
                Else
                    aDiag(j2 + 1) = temp(i)
                    aDiag(j2 + 2) = temp(i + 1)
                    j2 += 2
                End If
            Next
            ReDim Preserve aDiag(j2)
        End If

        qfnum1 = num1.Value
        qfnum2 = num2.Value
        If rb1.Checked = True Then
            qfrb = 1
        ElseIf rb2.Checked = True Then
            qfrb = 2
        ElseIf rb3.Checked = True Then
            qfrb = 3
        Else
            qfrb = 4
        End If
        qfReconstruction = chb1.Checked
        If rbHex.Checked = True Then
            qfHex = True
        Else
            qfHex = False
        End If
    End Sub

End Class
