''' <summary>
''' What the control needs to behave under a COM host: OLE colours, and Leave and validation raised
''' only once focus has left the whole control.
''' </summary>
Friend Module ActiveXControlHelpers
    ''' <summary>
    ''' A Color as an OLE colour integer (&amp;H00BBGGRR).
    ''' </summary>
    Public Function GetOleColorFromColor(ByVal color As Color) As Integer
        Return ColorTranslator.ToOle(color)
    End Function

    Public Function GetColorFromOleColor(ByVal oleColor As Integer) As Color
        Return ColorTranslator.FromOle(oleColor)
    End Function

    ''' <summary>
    ''' Hooks the handler to the LostFocus of the control and of every control inside it.
    ''' </summary>
    Public Sub WireUpHandlers(ByVal control As Control, ByVal handler As EventHandler)
        AddHandler control.LostFocus, handler
        For Each child As Control In control.Controls
            WireUpHandlers(child, handler)
        Next
    End Sub

    ''' <summary>
    ''' Called when the control's own window loses focus. ValidationHandler raises nothing while
    ''' focus is still inside the control.
    ''' </summary>
    Public Sub HandleFocus(ByVal control As ScriptEditorToolbar)
        control.ValidationHandler(control, EventArgs.Empty)
    End Sub
End Module
