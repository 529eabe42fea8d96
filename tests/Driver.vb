''' <summary>
''' Runs Form1 as the program does and plays a user: it clicks Button2, then Button1, and answers each
''' MsgBox with its default button and each InputBox with the next reply of its arguments ("&lt;cancel&gt;"
''' clicks Cancel). It prints what each dialog says ([icon] where a MsgBox shows one) and the visible controls
''' of Form1 at that moment. With no replies it closes Form1 after the notice; when the replies run out it
''' exits with code 2.
''' </summary>
Module Driver
    Dim replies As New Queue(Of String)
    Dim WithEvents form As _3_operazioniSpesaU.Form1
    Dim WithEvents clock As New Timer With {.Interval = 30}
    Dim answered As Form

    Sub Main(args As String())
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        For Each reply In args : replies.Enqueue(reply) : Next
        form = New _3_operazioniSpesaU.Form1
        Application.Run(form)
    End Sub

    Sub Snapshot(caption As String)
        Console.WriteLine("== " & caption)
        For Each c As Control In form.Controls
            If c.Visible Then Console.WriteLine(c.Name & " [" & c.BackColor.Name & "]: " & c.Text.Replace(vbCrLf, " / "))
        Next
    End Sub

    Sub Started(sender As Object, e As EventArgs) Handles form.Shown
        Snapshot("OPEN " & form.Text)
        DirectCast(form.Controls("Button2"), Button).PerformClick()
        Snapshot("NOTICE")
        If replies.Count = 0 Then form.Close() : Return
        clock.Start()
        DirectCast(form.Controls("Button1"), Button).PerformClick()
    End Sub

    Sub Answer(sender As Object, e As EventArgs) Handles clock.Tick
        For Each dialog As Form In Application.OpenForms
            If dialog Is form OrElse dialog Is answered OrElse Not dialog.Visible Then Continue For
            answered = dialog
            Dim input = dialog.Controls.OfType(Of TextBox).FirstOrDefault()
            If input Is Nothing Then
                Dim field = Function(name As String) dialog.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                Snapshot("MSG " & field("msgbox_text") & If(field("icon_image") Is Nothing, "", " [icon]"))
                dialog.AcceptButton.PerformClick()
                Return
            End If
            Snapshot("ASK " & dialog.Text & ": " & String.Join(" / ", dialog.Controls.OfType(Of Label).Select(Function(l) l.Text.Replace(vbCrLf, " / "))))
            If replies.Count = 0 Then Environment.Exit(2)
            Dim reply = replies.Dequeue()
            If reply = "<cancel>" Then dialog.CancelButton.PerformClick() : Return
            input.Text = reply
            dialog.AcceptButton.PerformClick()
            Return
        Next
    End Sub
End Module
