''' <summary>
''' Each test sites the toolbar on a shown form, as a host does, and reaches its items through the
''' strips' Items collections.
''' </summary>
Public Class ScriptEditorToolbarTests
    ''' <summary>
    ''' Shows a new form hosting the toolbar and pumps messages once, so its handles and child
    ''' strips exist before a test reads them; the caller's Using disposes the form and, with it,
    ''' the toolbar.
    ''' </summary>
    Private Shared Function Shown(ByVal toolbar As ScriptEditorToolbar) As Form
        Dim form As New Form
        form.Controls.Add(toolbar)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' The Controls indexer matches a child by its Name, so this returns Nothing when no strip has
    ''' that name.
    ''' </summary>
    Private Shared Function Strip(ByVal toolbar As ScriptEditorToolbar, ByVal name As String) As ToolStrip
        Return CType(toolbar.Controls(name), ToolStrip)
    End Function

    ''' <summary>
    ''' Finds the top-level menu item first, then the entry of that name in its drop-down.
    ''' </summary>
    Private Shared Function MenuItem(ByVal toolbar As ScriptEditorToolbar, ByVal menu As String, ByVal name As String) As ToolStripItem
        Return CType(Strip(toolbar, "MenuStrip").Items(menu), ToolStripMenuItem).DropDownItems(name)
    End Function

    ''' <summary>
    ''' A window message, as the host's windows send it, through the control's own WndProc.
    ''' </summary>
    Private Shared Sub Send(ByVal toolbar As ScriptEditorToolbar, ByVal msg As Integer, Optional ByVal wParam As Integer = 1)
        ' WndProc is protected, so it is found by reflection on Control, and Invoke still runs the
        ' toolbar's override; lParam is 5 Or (5 << 16) = &H50005, low and high words both 5, which
        ' mouse messages read as x and y.
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        wndProc.Invoke(toolbar, {Message.Create(toolbar.Handle, msg, New IntPtr(wParam), New IntPtr(5 Or (5 << 16)))})
    End Sub

    ''' <summary>
    ''' DoEvents lets the focus messages that Focus causes be handled before the caller asserts.
    ''' </summary>
    Private Shared Sub MoveFocus(ByVal control As Control)
        control.Focus()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SitedToolbarShowsBothMenusAndNineImageButtons()
        Dim toolbar As New ScriptEditorToolbar
        Using Shown(toolbar)
            ' Assert.Equal compares the sequences in order, so the menu strip must have exactly
            ' these two top-level items, Script first.
            Assert.Equal({"mnuScript", "mnuEdit"}, Strip(toolbar, "MenuStrip").Items.Cast(Of ToolStripItem).Select(Function(i) i.Name))
            Dim buttons = Strip(toolbar, "ToolStrip").Items.OfType(Of ToolStripButton).ToList()
            Assert.Equal(9, buttons.Count)
            Assert.All(buttons, Sub(b) Assert.Equal(New Size(16, 16), b.Image.Size))
            Assert.True(Strip(toolbar, "ToolStrip").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Clicking a top-level menu header only opens its drop-down, and the expected list shows it
    ''' adds no key.
    ''' </summary>
    <Fact>
    Public Sub ButtonsAndMenuItemsReportTheirNamesButHeadersDoNot()
        Dim toolbar As New ScriptEditorToolbar
        Dim keys As New List(Of String)
        AddHandler toolbar.ButtonClicked, Sub(key) keys.Add(key)
        Using Shown(toolbar)
            Strip(toolbar, "ToolStrip").Items("butCut").PerformClick()
            MenuItem(toolbar, "mnuEdit", "mnuEditPaste").PerformClick()
            MenuItem(toolbar, "mnuScript", "mnuScriptAddScript").PerformClick()
            Strip(toolbar, "MenuStrip").Items("mnuEdit").PerformClick()
        End Using
        ' Checked after the form is disposed; the keys come in click order, one per button or
        ' drop-down item.
        Assert.Equal({"butCut", "mnuEditPaste", "mnuScriptAddScript"}, keys)
    End Sub

    <Fact>
    Public Sub CanCutCopyAndCanPasteSwitchBothStrips()
        Dim toolbar As New ScriptEditorToolbar
        Using Shown(toolbar)
            Dim tools = Strip(toolbar, "ToolStrip")
            ' The ten items that CanCutCopy switches: five buttons and their five menu
            ' counterparts. Delete and the two moves belong to this group as well.
            Dim cutCopy = {tools.Items("butCut"), tools.Items("butCopy"), tools.Items("butDelete"), tools.Items("butMoveUp"), tools.Items("butMoveDown"),
                MenuItem(toolbar, "mnuEdit", "mnuEditCut"), MenuItem(toolbar, "mnuEdit", "mnuEditCopy"), MenuItem(toolbar, "mnuScript", "mnuScriptDelete"),
                MenuItem(toolbar, "mnuEdit", "mnuEditMoveUp"), MenuItem(toolbar, "mnuEdit", "mnuEditMoveDown")}
            Dim paste = {tools.Items("butPaste"), MenuItem(toolbar, "mnuEdit", "mnuEditPaste")}
            ' Each flag is set while the other group is checked, so a flag that switched both
            ' groups would fail here.
            toolbar.CanCutCopy = False
            Assert.All(cutCopy, Sub(i) Assert.False(i.Enabled))
            Assert.All(paste, Sub(i) Assert.True(i.Enabled))
            toolbar.CanPaste = False
            Assert.All(paste, Sub(i) Assert.False(i.Enabled))
            toolbar.CanCutCopy = True
            Assert.All(cutCopy, Sub(i) Assert.True(i.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub OleColoursSetAndReadTheControlsColours()
        Dim toolbar As New ScriptEditorToolbar
        Using Shown(toolbar)
            ' OLE colours are &H00BBGGRR, so &HFF0000 has blue FF and becomes Color.Blue, and &HFF
            ' becomes Color.Red.
            toolbar.BackgroundColor = &HFF0000
            toolbar.ForegroundColor = &HFF
            Assert.Equal(&HFF0000, toolbar.BackgroundColor)
            Assert.Equal(&HFF, toolbar.ForegroundColor)
            ' ToArgb compares only the channel values; Color.Equals would also compare the name,
            ' and Color.Blue is a named colour.
            Assert.Equal(Color.Blue.ToArgb(), toolbar.BackColor.ToArgb())
            Assert.Equal(Color.Red.ToArgb(), toolbar.ForeColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ClicksOnTheSurfaceRaiseClickAndDblClick()
        Const WM_LBUTTONDOWN As Integer = &H201, WM_LBUTTONUP As Integer = &H202, WM_LBUTTONDBLCLK As Integer = &H203
        Dim toolbar As New ScriptEditorToolbar
        Dim raised As New List(Of String)
        AddHandler toolbar.Click, Sub() raised.Add("Click")
        AddHandler toolbar.DblClick, Sub() raised.Add("DblClick")
        Using Shown(toolbar)
            ' Down, up, double-click, up is the order Windows sends for a double click; the
            ' expected list allows one Click and one DblClick, with no second Click.
            For Each msg In {WM_LBUTTONDOWN, WM_LBUTTONUP, WM_LBUTTONDBLCLK, WM_LBUTTONUP}
                Send(toolbar, msg)
            Next
        End Using
        Assert.Equal({"Click", "DblClick"}, raised)
    End Sub

    <Fact>
    Public Sub LeaveAndValidationComeOnlyWhenFocusLeavesTheWholeControl()
        Dim toolbar As New ScriptEditorToolbar
        Dim raised As New List(Of String)
        Dim cancel As Boolean
        AddHandler toolbar.Leave, Sub() raised.Add("Leave")
        AddHandler toolbar.Validating, Sub(sender, e)
                                           raised.Add("Validating")
                                           e.Cancel = cancel
                                       End Sub
        AddHandler toolbar.Validated, Sub() raised.Add("Validated")
        Dim box As New TextBox
        ' The second form is a separate top-level window, so focusing its box takes focus out of
        ' the toolbar's form.
        Using form = Shown(toolbar), other As New Form
            ' A window outside the toolbar's form, as a COM host's own windows are.
            other.Controls.Add(box)
            other.Show()
            Dim tools = Strip(toolbar, "ToolStrip")
            MoveFocus(tools)
            ' Cleared after the first focus, so that Enter and any other events caused by it are
            ' not counted.
            raised.Clear()
            ' Moving focus between the toolbar's own strips must raise nothing.
            MoveFocus(Strip(toolbar, "MenuStrip"))
            Assert.Empty(raised)
            MoveFocus(tools)
            MoveFocus(box)
            Assert.Equal({"Leave", "Validating", "Validated"}, raised)

            cancel = True
            raised.Clear()
            MoveFocus(tools)
            MoveFocus(box)
            ' With the Validating handler cancelling, Validated is absent and focus goes back to
            ' the tool strip.
            Assert.Equal({"Leave", "Validating"}, raised)
            Assert.True(tools.Focused)

            cancel = False
            toolbar.CausesValidation = False
            raised.Clear()
            ' Focus is already on the tool strip, as the assertion above confirmed, so only one
            ' move is needed.
            MoveFocus(box)
            Assert.Equal({"Leave"}, raised)
        End Using
    End Sub

    <Fact>
    Public Sub OwnWindowMessagesRaiseEnterAndLeave()
        Const WM_DESTROY As Integer = &H2, WM_SETFOCUS As Integer = &H7, WM_KILLFOCUS As Integer = &H8, WM_PARENTNOTIFY As Integer = &H210, WM_LBUTTONDOWN As Integer = &H201, WM_MOUSEMOVE As Integer = &H200
        Dim toolbar As New ScriptEditorToolbar
        Dim raised As New List(Of String)
        AddHandler toolbar.Enter, Sub() raised.Add("Enter")
        AddHandler toolbar.Leave, Sub() raised.Add("Leave")
        AddHandler toolbar.Validated, Sub() raised.Add("Validated")
        Dim box As New TextBox
        Using form = Shown(toolbar), other As New Form
            other.Controls.Add(box)
            other.Show()
            ' No Validating handler is added here, so only Validated can appear from validation.
            MoveFocus(Strip(toolbar, "ToolStrip"))
            raised.Clear()
            Send(toolbar, WM_KILLFOCUS)
            ' A WM_KILLFOCUS for the toolbar's window raises nothing while focus is still on a
            ' strip inside it.
            Assert.Empty(raised)
            MoveFocus(box)
            raised.Clear()
            ' Send puts the child's message in wParam, where WM_PARENTNOTIFY reads it from the low
            ' word; these four messages together must give Enter, Leave, Validated, Enter, in that
            ' order.
            Send(toolbar, WM_PARENTNOTIFY, WM_MOUSEMOVE)
            Send(toolbar, WM_PARENTNOTIFY, WM_LBUTTONDOWN)
            Send(toolbar, WM_KILLFOCUS)
            Send(toolbar, WM_SETFOCUS)
            Assert.Equal({"Enter", "Leave", "Validated", "Enter"}, raised)
            Send(toolbar, WM_DESTROY)
            ' The toolbar disposes itself when its window receives WM_DESTROY.
            Assert.True(toolbar.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub RegisterFunctionsWriteAndRemoveTheActiveXEntries()
        Dim t = GetType(ScriptEditorToolbar)
        ' Single throws unless exactly one static non-public method carries the marker; the method
        ' is invoked with the type, as a registration tool would do.
        Dim run = Sub(marker As Type) t.GetMethods(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).Single(Function(m) m.IsDefined(marker, False)).Invoke(Nothing, {t})
        ' Registry key names are case-insensitive, so this braced form finds the key that was
        ' written in the "B" format.
        Dim classKey = "CLSID\{" & ScriptEditorToolbar.ClassId & "}"
        run(GetType(ComRegisterFunctionAttribute))
        Using key = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(classKey)
            Assert.NotNull(key.OpenSubKey("Control"))
            Dim typeLib = CType(Attribute.GetCustomAttribute(t.Assembly, GetType(GuidAttribute)), GuidAttribute).Value
            Assert.Equal("{" & typeLib & "}", key.OpenSubKey("TypeLib").GetValue(""))
            ' Version is written as major.minor, so "1.0" expects an assembly version of 1.0.x.x.
            Assert.Equal("1.0", key.OpenSubKey("Version").GetValue(""))
        End Using
        run(GetType(ComUnregisterFunctionAttribute))
        ' OpenSubKey returns Nothing for a missing key, which shows that the whole class key tree
        ' was deleted.
        Assert.Null(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(classKey))
    End Sub
End Class
