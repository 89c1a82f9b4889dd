Partial Class Flow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents newmenu As System.Windows.Forms.MenuItem
    Friend WithEvents openmenu As System.Windows.Forms.MenuItem
    Friend WithEvents closemenu As System.Windows.Forms.MenuItem
    Friend WithEvents separator3 As System.Windows.Forms.MenuItem
    Friend WithEvents savemenu As System.Windows.Forms.MenuItem
    Friend WithEvents saveasmenu As System.Windows.Forms.MenuItem
    Friend WithEvents cutmenu As System.Windows.Forms.MenuItem
    Friend WithEvents selectallmenu As System.Windows.Forms.MenuItem
    Friend WithEvents separator1 As System.Windows.Forms.MenuItem
    Friend WithEvents printpreview As System.Windows.Forms.MenuItem
    Friend WithEvents fontmenu As System.Windows.Forms.MenuItem
    Friend WithEvents printmenu As System.Windows.Forms.MenuItem
    Friend WithEvents separator2 As System.Windows.Forms.MenuItem
    Friend WithEvents quitmenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents blackmenu As System.Windows.Forms.MenuItem
    Friend WithEvents greenmenu As System.Windows.Forms.MenuItem
    Friend WithEvents bluemenu As System.Windows.Forms.MenuItem
    Friend WithEvents redmenu As System.Windows.Forms.MenuItem
    Friend WithEvents aboutmenu As System.Windows.Forms.MenuItem
    Friend WithEvents fontcolormenu As System.Windows.Forms.MenuItem
    Friend WithEvents copymenu As System.Windows.Forms.MenuItem
    Friend WithEvents pastemenu As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Flow))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.newmenu = New System.Windows.Forms.MenuItem
        Me.openmenu = New System.Windows.Forms.MenuItem
        Me.closemenu = New System.Windows.Forms.MenuItem
        Me.separator3 = New System.Windows.Forms.MenuItem
        Me.savemenu = New System.Windows.Forms.MenuItem
        Me.saveasmenu = New System.Windows.Forms.MenuItem
        Me.separator1 = New System.Windows.Forms.MenuItem
        Me.printpreview = New System.Windows.Forms.MenuItem
        Me.printmenu = New System.Windows.Forms.MenuItem
        Me.separator2 = New System.Windows.Forms.MenuItem
        Me.quitmenu = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.cutmenu = New System.Windows.Forms.MenuItem
        Me.copymenu = New System.Windows.Forms.MenuItem
        Me.pastemenu = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.selectallmenu = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.redmenu = New System.Windows.Forms.MenuItem
        Me.bluemenu = New System.Windows.Forms.MenuItem
        Me.greenmenu = New System.Windows.Forms.MenuItem
        Me.blackmenu = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.fontmenu = New System.Windows.Forms.MenuItem
        Me.fontcolormenu = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.aboutmenu = New System.Windows.Forms.MenuItem
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(576, 526)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem23, Me.MenuItem3, Me.MenuItem24, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.newmenu, Me.openmenu, Me.closemenu, Me.separator3, Me.savemenu, Me.saveasmenu, Me.separator1, Me.printpreview, Me.printmenu, Me.separator2, Me.quitmenu})
        Me.MenuItem1.Text = "&File"
        '
        'newmenu
        '
        Me.newmenu.Index = 0
        Me.newmenu.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.newmenu.Text = "&New"
        '
        'openmenu
        '
        Me.openmenu.Index = 1
        Me.openmenu.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.openmenu.Text = "&Open"
        '
        'closemenu
        '
        Me.closemenu.Index = 2
        Me.closemenu.Shortcut = System.Windows.Forms.Shortcut.CtrlW
        Me.closemenu.Text = "C&lose"
        '
        'separator3
        '
        Me.separator3.Index = 3
        Me.separator3.Text = "-"
        '
        'savemenu
        '
        Me.savemenu.Index = 4
        Me.savemenu.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.savemenu.Text = "&Save"
        '
        'saveasmenu
        '
        Me.saveasmenu.Index = 5
        Me.saveasmenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.saveasmenu.Text = "Save &As"
        '
        'separator1
        '
        Me.separator1.Index = 6
        Me.separator1.Text = "-"
        '
        'printpreview
        '
        Me.printpreview.Index = 7
        Me.printpreview.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftP
        Me.printpreview.Text = "P&rint Preview"
        '
        'printmenu
        '
        Me.printmenu.Index = 8
        Me.printmenu.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.printmenu.Text = "&Print"
        '
        'separator2
        '
        Me.separator2.Index = 9
        Me.separator2.Text = "-"
        '
        'quitmenu
        '
        Me.quitmenu.Index = 10
        Me.quitmenu.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.quitmenu.Text = "&Quit"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 1
        Me.MenuItem23.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cutmenu, Me.copymenu, Me.pastemenu, Me.MenuItem30, Me.selectallmenu})
        Me.MenuItem23.Text = "&Edit"
        '
        'cutmenu
        '
        Me.cutmenu.Index = 0
        Me.cutmenu.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.cutmenu.Text = "C&ut"
        '
        'copymenu
        '
        Me.copymenu.Index = 1
        Me.copymenu.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.copymenu.Text = "&Copy"
        '
        'pastemenu
        '
        Me.pastemenu.Index = 2
        Me.pastemenu.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.pastemenu.Text = "&Paste"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 3
        Me.MenuItem30.Text = "-"
        '
        'selectallmenu
        '
        Me.selectallmenu.Index = 4
        Me.selectallmenu.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.selectallmenu.Text = "Select Al&l"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.redmenu, Me.bluemenu, Me.greenmenu, Me.blackmenu})
        Me.MenuItem3.Text = "Q&uick Color"
        '
        'redmenu
        '
        Me.redmenu.Index = 0
        Me.redmenu.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.redmenu.Text = "Red"
        '
        'bluemenu
        '
        Me.bluemenu.Index = 1
        Me.bluemenu.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.bluemenu.Text = "Blue"
        '
        'greenmenu
        '
        Me.greenmenu.Index = 2
        Me.greenmenu.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.greenmenu.Text = "Green "
        '
        'blackmenu
        '
        Me.blackmenu.Index = 3
        Me.blackmenu.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.blackmenu.Text = "Black"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 3
        Me.MenuItem24.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.fontmenu, Me.fontcolormenu})
        Me.MenuItem24.Text = "Forma&t"
        '
        'fontmenu
        '
        Me.fontmenu.Index = 0
        Me.fontmenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftF
        Me.fontmenu.Text = "Font..."
        '
        'fontcolormenu
        '
        Me.fontcolormenu.Index = 1
        Me.fontcolormenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
        Me.fontcolormenu.Text = "Font Color..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 4
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.aboutmenu})
        Me.MenuItem2.Text = "&Help"
        '
        'aboutmenu
        '
        Me.aboutmenu.Index = 0
        Me.aboutmenu.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.aboutmenu.Text = "A&bout"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(499, 50)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'Flow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(576, 526)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Flow"
        Me.Text = "Flow"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
