' Every test drives the one UI of this process, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user would. Under Mono a message box is a form of its own, shown modally, so a
''' timer on the UI thread answers each box that opens with the next button caption, in turn.
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' Runs action, answering boxes until every answer is given, and returns what each box said.
    ''' whenAnswered runs once on the UI thread after the last answer, while action's window is up.
    ''' </summary>
    Friend Function Answering(action As Action, answers As String(), Optional whenAnswered As Action = Nothing) As List(Of String)
        Dim said As New List(Of String)
        Dim pending As New Queue(Of String)(answers)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm")
                    If box IsNot Nothing Then
                        ' Mono keeps the message in this field and paints it; there is no control to read.
                        said.Add(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                        ' A box beyond the answers given takes its first button, and fails the count below.
                        Dim answer As String = If(pending.Count > 0, pending.Dequeue(), Nothing)
                        box.Controls.OfType(Of Button).First(Function(b) answer Is Nothing OrElse b.Text = answer).PerformClick()
                    ElseIf pending.Count = 0 AndAlso whenAnswered IsNot Nothing Then
                        Dim once As Action = whenAnswered
                        whenAnswered = Nothing
                        once()
                    End If
                End Sub
            timer.Start()
            action()
            PumpUntil(Function() pending.Count = 0 AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm"), 10)
        End Using
        Assert.Equal(answers.Length, said.Count)
        Return said
    End Function

    ''' <summary>
    ''' Lets the UI thread handle its messages until done holds or the seconds have passed.
    ''' </summary>
    Friend Sub PumpUntil(done As Func(Of Boolean), seconds As Double)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        While Not done() AndAlso Date.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

End Module
