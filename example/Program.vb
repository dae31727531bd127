''' <summary>
''' Does the part of a COM host form (sites the toolbar and handles its events) and of the
''' registering tool (/regserver, /unregserver), neither of which exists under Mono.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        If args.Length > 0 Then
            Dim marker As Type = If(args(0) = "/unregserver", GetType(Runtime.InteropServices.ComUnregisterFunctionAttribute), GetType(Runtime.InteropServices.ComRegisterFunctionAttribute))
            For Each method As Reflection.MethodInfo In GetType(ScriptEditorToolbar).GetMethods(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                If method.IsDefined(marker, False) Then
                    method.Invoke(Nothing, New Object() {GetType(ScriptEditorToolbar)})
                    Console.WriteLine("ran " & method.Name)
                End If
            Next
            Return
        End If

        Dim form As New Form With {.Text = "ScriptEditorToolbar host"}
        Dim toolbar As New ScriptEditorToolbar With {.Dock = DockStyle.Top, .Height = 80}
        AddHandler toolbar.ButtonClicked, Sub(key) Console.WriteLine("ButtonClicked " & key)
        AddHandler toolbar.Click, Sub() Console.WriteLine("Click")
        AddHandler toolbar.DblClick, Sub() Console.WriteLine("DblClick")
        form.Controls.Add(New TextBox With {.Dock = DockStyle.Fill, .Multiline = True})
        form.Controls.Add(toolbar)
        Application.Run(form)
    End Sub
End Module
