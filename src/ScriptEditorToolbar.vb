' A Windows Forms user control exposed to COM as an ActiveX-style control, offering script editor
' commands through a menu strip and a toolbar. The constructor runs InitializeComponent before
' AddHandlers, so the designer items exist before their Click events are wired to HandleClick,
' which reports each click as ButtonClicked with the item's Name. The host turns groups of
' commands on or off through CanCutCopy and CanPaste. WndProc maps raw focus, child-click and
' destroy messages onto WinForms enter and dispose handling. ValidationHandler, attached to every
' child control as it is added, raises Leave and validation when focus leaves the whole control.
<ComClass(ScriptEditorToolbar.ClassId, ScriptEditorToolbar.InterfaceId, ScriptEditorToolbar.EventsId)>
Partial Public Class ScriptEditorToolbar
    'COM REGISTRATION
    <System.Runtime.InteropServices.ComRegisterFunction()>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
    Private Shared Sub Register(ByVal t As Type)
        ' COM calls this when the assembly is registered, and the registry work is handed to
        ' ComRegistration.
        ComRegistration.RegisterControl(t)
    End Sub
    'COM UNREGISTRATION
    <System.Runtime.InteropServices.ComUnregisterFunction()>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
    Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub
    'CLASSID for this control.
    Public Const ClassId As String = "e32a41eb-4014-46e7-aa75-c7c275504170"
    'INTERFACEID for this control.
    Public Const InterfaceId As String = "80da0493-b23b-4043-ab6e-b7945999d569"
    'EVENTSID for this control.
    Public Const EventsId As String = "c2d1acd2-8e81-456b-be1a-6334652409ac"
    'EVENTS
    Public Event Click()
    Public Event DblClick()
    ''' <summary>
    ''' The base Click is passed on as an event with no arguments, which COM clients can consume.
    ''' </summary>
    Private Sub InteropUserControl_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        RaiseEvent Click()
    End Sub
    Private Sub InteropUserControl_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        RaiseEvent DblClick()
    End Sub
    '--------------------------------------------------------------------------------
    'INTERFACE PROPERTIES
    '--------------------------------------------------------------------------------
    Public Shadows Property Visible As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(value As Boolean)
            MyBase.Visible = value
        End Set
    End Property
    Public Shadows Property Enabled As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(value As Boolean)
            MyBase.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' COM clients see colors as OLE color integers, so each get and set converts through
    ''' ActiveXControlHelpers.
    ''' </summary>
    Public Property ForegroundColor As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(value As Integer)
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property
    Public Property BackgroundColor As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(value As Integer)
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property
    ''' <summary>
    ''' The getter always returns Nothing and the setter always clears the base image. A non-null
    ''' value first shows an informational message box.
    ''' </summary>
    Public Overrides Property BackgroundImage As System.Drawing.Image
        Get
            Return Nothing
        End Get
        Set(value As System.Drawing.Image)
            If Not value Is Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
    End Property
    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub
    Private Sub UserControl_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandlers()

        OnCreateControl()
    End Sub

    <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.LinkDemand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' These are the standard Win32 message identifiers that this method inspects.
        Const WM_SETFOCUS As Integer = &H7
        Const WM_PARENTNOTIFY As Integer = &H210
        Const WM_LBUTTONDOWN As Integer = &H201
        Const WM_RBUTTONDOWN As Integer = &H204
        Const WM_DESTROY As Integer = &H2

        'Handle the message we trapped
        If m.Msg = WM_SETFOCUS Then
            ' Focus that arrives as a raw window message is turned into a WinForms Enter.
            OnEnter(New EventArgs)
        ElseIf m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32() = WM_LBUTTONDOWN _
                OrElse m.WParam.ToInt32() = WM_RBUTTONDOWN Then

                ' A child control was clicked, so make sure the control is treated as entered.
                If Not Me.ContainsFocus Then OnEnter(New EventArgs)
            End If
        ElseIf m.Msg = WM_DESTROY AndAlso Not Me.IsDisposed AndAlso Not Me.Disposing Then
            ' The window has been destroyed, so dispose the control.
            Dispose()
        End If
        ' The base handler still runs for every message, including WM_DESTROY after Dispose has
        ' been called.
        MyBase.WndProc(m)
    End Sub


    ''' <summary>
    ''' Wire up controls that are added to Me.Controls, also during runtime.
    ''' </summary>
    Private Sub InteropUserControl_ControlAdded(sender As Object, e As ControlEventArgs) Handles Me.ControlAdded
        ' This runs for controls added at runtime as well as designer ones, so every child reports
        ' focus loss to ValidationHandler.
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' If focus is still inside this control, nothing happens. Otherwise it raises Leave, and then,
    ''' if CausesValidation is set, Validating. A cancel moves focus back to ActiveControl.
    ''' Validated is raised when there is no cancel, and also when a cancel happens but
    ''' ActiveControl is Nothing.
    ''' </summary>
    Friend Sub ValidationHandler(sender As Object, e As EventArgs)
        'deal with picayune focus setting of WinForms
        If Me.ContainsFocus Then Exit Sub
        OnLeave(e)
        If Me.CausesValidation Then
            Dim c As New System.ComponentModel.CancelEventArgs
            OnValidating(c)
            If c.Cancel AndAlso Not Me.ActiveControl Is Nothing Then
                Me.ActiveControl.Focus()
            Else
                OnValidated(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key is the Name of the clicked item, so renaming a designer item changes the key that hosts
    ''' receive.
    ''' </summary>
    Public Event ButtonClicked(Key As String)
    ''' <summary>
    ''' A single flag enables or disables copy, cut, delete, move up and move down in both the menu
    ''' and the toolbar, keeping them in step.
    ''' </summary>
    Public WriteOnly Property CanCutCopy As Boolean
        Set
            mnuEditCopy.Enabled = Value
            mnuEditCut.Enabled = Value
            mnuScriptDelete.Enabled = Value
            mnuEditMoveUp.Enabled = Value
            mnuEditMoveDown.Enabled = Value

            butCopy.Enabled = Value
            butCut.Enabled = Value
            butDelete.Enabled = Value
            butMoveUp.Enabled = Value
            butMoveDown.Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Paste is set on the menu item and the toolbar button together.
    ''' </summary>
    Public WriteOnly Property CanPaste As Boolean
        Set
            mnuEditPaste.Enabled = Value
            butPaste.Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' This wires only the direct drop-down items of each top-level menu and each toolbar item that
    ''' exist when it runs. Nested submenus and items added later get no handler.
    ''' </summary>
    Private Sub AddHandlers()
        Dim tsmi As ToolStripMenuItem
        Dim tsi As ToolStripItem
        For Each tsmi In MenuStrip.Items
            For Each tsi In tsmi.DropDownItems
                AddHandler tsi.Click, AddressOf HandleClick
            Next
        Next
        For Each tsi In ToolStrip.Items
            AddHandler tsi.Click, AddressOf HandleClick
        Next
    End Sub

    Private Sub HandleClick(sender As Object, e As EventArgs)
        ' The sender is the clicked item itself, because this handler is attached only to
        ' ToolStripItems.
        Dim item As ToolStripItem = sender
        RaiseEvent ButtonClicked(item.Name)
    End Sub
End Class
