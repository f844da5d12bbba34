' Drives the programs' screens as a user would: taps, the message loop, and answers to modal windows.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module UI
    Public LastModal As String

    Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Sub Tap(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ' Answers the next modal window (a MsgBox or a dialog) with act; its caption is kept in LastModal.
    Sub OnModal(ByVal act As Action(Of Form))
        LastModal = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.Visible Then
                                       t.Stop()
                                       LastModal = f.Text
                                       act(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Sub CloseAll()
        For Each f As Form In New ArrayList(Application.OpenForms)
            f.Dispose()
        Next
        Pump(50)
    End Sub
End Module
