Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives one JCCG自動集計 form as the program does, standing in for the two file dialogs only.
Public Class Harness
    Friend Const Header As String = "    　　1.9  3.5   7   10   14   18   21   24   28   50   145  435  SAT"
    Friend ReadOnly form As New JCCG自動集計()
    Friend ReadOnly captions As New List(Of String)

    Friend Sub SetField(name As String, value As Object)
        GetType(JCCG自動集計).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, value)
    End Sub

    ' Runs an action that opens message boxes: a timer ticking in their modal loop notes and closes them.
    Friend Sub CloseBoxes(action As Action)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If box IsNot form Then captions.Add(box.Text) : box.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
        End Try
    End Sub

    ' Stands in for the two file dialogs, then runs LoadData; returns the lines of the written file.
    Friend Function Run(log As String, Optional smartphone As Boolean = False) As String()
        Dim input = Path.GetTempFileName(), output = Path.GetTempFileName()
        File.WriteAllText(input, log)
        SetField("path", input)
        SetField("pathsave", output)
        If smartphone Then SetField("Smaphflag", CByte(1))
        CloseBoxes(Sub() GetType(JCCG自動集計).GetMethod("LoadData", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing))
        Dim lines = File.ReadAllLines(output)
        File.Delete(input) : File.Delete(output)
        Return lines
    End Function

    Friend Shared Function Line(band As String, code As String, qsl As String, Optional address As String = "Tokyo") As String
        Return "JA1AAA,20/01/01,12:00J,59,59," & band & ",SSB," & code & ",," & qsl & ",Taro," & address & ",," & vbLf
    End Function

    Friend Sub Decide(marks As String, qslMarks As String)
        form.Show()
        form.Controls("TextBox1").Text = marks
        form.Controls("TextBox2").Text = qslMarks
        CType(form.Controls("Button4"), Button).PerformClick()
    End Sub

End Class
