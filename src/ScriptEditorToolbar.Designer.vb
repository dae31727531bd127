<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ScriptEditorToolbar
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Code Window or Control Designer
    'This form may not function properly when modified in the Code Editor
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScriptEditorToolbar))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.mnuScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScriptAddScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScriptAddConditional = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScriptAddSelectCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuScriptDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.butAddScript = New System.Windows.Forms.ToolStripButton()
        Me.butAddConditional = New System.Windows.Forms.ToolStripButton()
        Me.butAddSelectCase = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.butDelete = New System.Windows.Forms.ToolStripButton()
        Me.butMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.butMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.butCut = New System.Windows.Forms.ToolStripButton()
        Me.butCopy = New System.Windows.Forms.ToolStripButton()
        Me.butPaste = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuScript, Me.mnuEdit})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(307, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'mnuScript
        '
        Me.mnuScript.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuScriptAddScript, Me.mnuScriptAddConditional, Me.mnuScriptAddSelectCase, Me.ToolStripSeparator1, Me.mnuScriptDelete})
        Me.mnuScript.Name = "mnuScript"
        Me.mnuScript.Size = New System.Drawing.Size(49, 20)
        Me.mnuScript.Text = "&Script"
        '
        'mnuScriptAddScript
        '
        Me.mnuScriptAddScript.Name = "mnuScriptAddScript"
        Me.mnuScriptAddScript.Size = New System.Drawing.Size(161, 22)
        Me.mnuScriptAddScript.Text = "Add Script"
        '
        'mnuScriptAddConditional
        '
        Me.mnuScriptAddConditional.Name = "mnuScriptAddConditional"
        Me.mnuScriptAddConditional.Size = New System.Drawing.Size(161, 22)
        Me.mnuScriptAddConditional.Text = "Add Conditional"
        '
        'mnuScriptAddSelectCase
        '
        Me.mnuScriptAddSelectCase.Name = "mnuScriptAddSelectCase"
        Me.mnuScriptAddSelectCase.Size = New System.Drawing.Size(161, 22)
        Me.mnuScriptAddSelectCase.Text = "Add Select Case"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(158, 6)
        '
        'mnuScriptDelete
        '
        Me.mnuScriptDelete.Name = "mnuScriptDelete"
        Me.mnuScriptDelete.Size = New System.Drawing.Size(161, 22)
        Me.mnuScriptDelete.Text = "Delete"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.ToolStripSeparator2, Me.mnuEditMoveUp, Me.mnuEditMoveDown})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.Size = New System.Drawing.Size(138, 22)
        Me.mnuEditCut.Text = "Cut"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Size = New System.Drawing.Size(138, 22)
        Me.mnuEditCopy.Text = "Copy"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.Size = New System.Drawing.Size(138, 22)
        Me.mnuEditPaste.Text = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(135, 6)
        '
        'mnuEditMoveUp
        '
        Me.mnuEditMoveUp.Name = "mnuEditMoveUp"
        Me.mnuEditMoveUp.Size = New System.Drawing.Size(138, 22)
        Me.mnuEditMoveUp.Text = "Move Up"
        '
        'mnuEditMoveDown
        '
        Me.mnuEditMoveDown.Name = "mnuEditMoveDown"
        Me.mnuEditMoveDown.Size = New System.Drawing.Size(138, 22)
        Me.mnuEditMoveDown.Text = "Move Down"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butAddScript, Me.butAddConditional, Me.butAddSelectCase, Me.ToolStripSeparator3, Me.butDelete, Me.butMoveUp, Me.butMoveDown, Me.ToolStripSeparator4, Me.butCut, Me.butCopy, Me.butPaste})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(307, 25)
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'butAddScript
        '
        Me.butAddScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butAddScript.Image = CType(resources.GetObject("butAddScript.Image"), System.Drawing.Image)
        Me.butAddScript.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.butAddScript.ImageTransparentColor = System.Drawing.Color.Silver
        Me.butAddScript.Name = "butAddScript"
        Me.butAddScript.Size = New System.Drawing.Size(23, 22)
        Me.butAddScript.Text = "Add Script"
        '
        'butAddConditional
        '
        Me.butAddConditional.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butAddConditional.Image = CType(resources.GetObject("butAddConditional.Image"), System.Drawing.Image)
        Me.butAddConditional.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.butAddConditional.ImageTransparentColor = System.Drawing.Color.Silver
        Me.butAddConditional.Name = "butAddConditional"
        Me.butAddConditional.Size = New System.Drawing.Size(23, 22)
        Me.butAddConditional.Text = "Add Conditional"
        '
        'butAddSelectCase
        '
        Me.butAddSelectCase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butAddSelectCase.Image = CType(resources.GetObject("butAddSelectCase.Image"), System.Drawing.Image)
        Me.butAddSelectCase.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.butAddSelectCase.ImageTransparentColor = System.Drawing.Color.Silver
        Me.butAddSelectCase.Name = "butAddSelectCase"
        Me.butAddSelectCase.Size = New System.Drawing.Size(23, 22)
        Me.butAddSelectCase.Text = "Add Select Case"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'butDelete
        '
        Me.butDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butDelete.Image = CType(resources.GetObject("butDelete.Image"), System.Drawing.Image)
        Me.butDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(23, 22)
        Me.butDelete.Text = "Delete"
        '
        'butMoveUp
        '
        Me.butMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butMoveUp.Image = CType(resources.GetObject("butMoveUp.Image"), System.Drawing.Image)
        Me.butMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butMoveUp.Name = "butMoveUp"
        Me.butMoveUp.Size = New System.Drawing.Size(23, 22)
        Me.butMoveUp.Text = "Move Up"
        '
        'butMoveDown
        '
        Me.butMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butMoveDown.Image = CType(resources.GetObject("butMoveDown.Image"), System.Drawing.Image)
        Me.butMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butMoveDown.Name = "butMoveDown"
        Me.butMoveDown.Size = New System.Drawing.Size(23, 22)
        Me.butMoveDown.Text = "Move Down"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'butCut
        '
        Me.butCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butCut.Image = CType(resources.GetObject("butCut.Image"), System.Drawing.Image)
        Me.butCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butCut.Name = "butCut"
        Me.butCut.Size = New System.Drawing.Size(23, 22)
        Me.butCut.Text = "Cut"
        '
        'butCopy
        '
        Me.butCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butCopy.Image = CType(resources.GetObject("butCopy.Image"), System.Drawing.Image)
        Me.butCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butCopy.Name = "butCopy"
        Me.butCopy.Size = New System.Drawing.Size(23, 22)
        Me.butCopy.Text = "Copy"
        '
        'butPaste
        '
        Me.butPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butPaste.Image = CType(resources.GetObject("butPaste.Image"), System.Drawing.Image)
        Me.butPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butPaste.Name = "butPaste"
        Me.butPaste.Size = New System.Drawing.Size(23, 22)
        Me.butPaste.Text = "Paste"
        '
        'ScriptEditorToolbar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Name = "ScriptEditorToolbar"
        Me.Size = New System.Drawing.Size(307, 52)
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScriptAddScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScriptAddConditional As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScriptAddSelectCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuScriptDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents butAddScript As System.Windows.Forms.ToolStripButton
    Friend WithEvents butAddConditional As System.Windows.Forms.ToolStripButton
    Friend WithEvents butAddSelectCase As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents butDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents butMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents butMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents butCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents butCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents butPaste As System.Windows.Forms.ToolStripButton
End Class
