Option Strict On
Option Explicit On 
Imports System.Drawing.Color

Public Class Flow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Both start at 0. Open sets 121 and clears save, Save As sets 212, each only after a confirmed
    ''' dialog, and savemenu_Click checks for these exact values.
    ''' </summary>
    Dim open As Integer, save As Integer

    Private Sub aboutmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles aboutmenu.Click
        Dim about As New About
        about.Show()
    End Sub

    Private Sub blackmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles blackmenu.Click
        RichTextBox1.SelectionColor = Black
    End Sub

    Private Sub bluemenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bluemenu.Click
        RichTextBox1.SelectionColor = Blue
    End Sub

    Private Sub greenmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles greenmenu.Click
        RichTextBox1.SelectionColor = Green
    End Sub

    Private Sub redmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles redmenu.Click
        RichTextBox1.SelectionColor = Red
    End Sub

    Private Sub fontcolormenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fontcolormenu.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RichTextBox1.SelectionColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub fontmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fontmenu.Click
        If Me.FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.RichTextBox1.SelectionFont = Me.FontDialog1.Font
        End If
    End Sub

    Private Sub copymenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles copymenu.Click
        ' Skipping an empty selection leaves the clipboard unchanged.
        If RichTextBox1.SelectionLength > 0 Then
            RichTextBox1.Copy()
        End If

    End Sub

    Private Sub cutmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cutmenu.Click
        If RichTextBox1.SelectionLength > 0 Then
            Me.RichTextBox1.Cut()
        End If

    End Sub

    Private Sub pastemenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pastemenu.Click
        RichTextBox1.Paste()

    End Sub
    Private Sub selectallmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles selectallmenu.Click
        RichTextBox1.SelectAll()
    End Sub

    Private Sub closemenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closemenu.Click
        Me.Close()
    End Sub

    Private Sub newmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles newmenu.Click
        ' Each window is a separate Flow with its own markers and dialogs, so Save works per
        ' window.
        Dim flow As New Flow
        flow.MdiParent = MdiParent
        flow.Show()
    End Sub

    Private Sub openmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles openmenu.Click
        OpenFileDialog1.DefaultExt = "cbf"
        OpenFileDialog1.Filter = "Case Box Flows | *.cbf"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Me.Text = OpenFileDialog1.FileName & " - Flowpad Beta"
            ' LoadFile with only a path reads RTF and throws on a non-RTF file. The title is
            ' already changed by then, but open and save stay unchanged.
            RichTextBox1.LoadFile(OpenFileDialog1.FileName)
            open = 121
            save = 0
        End If

    End Sub

    Private Sub printmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printmenu.Click
        With PrintDialog1
            .Document = PrintDocument1
            .PrinterSettings = PrintDocument1.PrinterSettings
            .AllowSomePages = True
        End With

        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Copy the settings chosen in the dialog back before printing.
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub printpreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printpreview.Click
        PrintPreviewDialog1.Document = Me.PrintDocument1
        ' Under Mono the preview leaves its own controller on the document: put back the one that prints.
        Dim controller As PrintController = PrintDocument1.PrintController
        PrintPreviewDialog1.ShowDialog()
        PrintDocument1.PrintController = controller
    End Sub

    ''' <summary>
    ''' The first character and the number of the page that PrintPage draws next; BeginPrint
    ''' starts each print or preview from the top.
    ''' </summary>
    Dim printchar As Integer, printpage As Integer

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        printchar = 0
        printpage = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim chars, lines As Integer, draw As Boolean
        Dim settings As PrinterSettings = PrintDocument1.PrinterSettings
        Dim text As String = RichTextBox1.Text
        ' Pages before the chosen range are measured but not drawn.
        Do
            printpage += 1
            e.Graphics.MeasureString(text.Substring(printchar), RichTextBox1.Font, e.MarginBounds.Size, StringFormat.GenericDefault, chars, lines)
            draw = settings.PrintRange <> PrintRange.SomePages OrElse printpage >= settings.FromPage
            If draw Then e.Graphics.DrawString(text.Substring(printchar, chars), RichTextBox1.Font, Brushes.Black, e.MarginBounds, StringFormat.GenericDefault)
            printchar += chars
        Loop Until draw OrElse printchar >= text.Length
        e.HasMorePages = printchar < text.Length AndAlso (settings.PrintRange <> PrintRange.SomePages OrElse printpage < settings.ToPage)
    End Sub

    ''' <summary>
    ''' End stops the process at once, so no window's FormClosing event runs.
    ''' </summary>
    Private Sub quitmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles quitmenu.Click
        End
    End Sub

    Private Sub saveasmenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveasmenu.Click
        SaveFileDialog1.DefaultExt = "cbf"
        SaveFileDialog1.Filter = "Case Box Flow | *.cbf"
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            Me.Text = SaveFileDialog1.FileName & " - Flowpad Beta"
            ' SaveFile writes RTF, so .cbf files hold RTF.
            RichTextBox1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.RichText)
            save = 212
        End If

    End Sub

    ''' <summary>
    ''' The latest Open or Save As wins: Open clears save, so later saves go to the opened file until
    ''' the next Save As. With neither marker set, it falls back to Save As.
    ''' </summary>
    Private Sub savemenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savemenu.Click
        If save = 212 Then
            RichTextBox1.SaveFile(SaveFileDialog1.FileName, RichTextBoxStreamType.RichText)
        ElseIf open = 121 Then
            RichTextBox1.SaveFile(OpenFileDialog1.FileName, RichTextBoxStreamType.RichText)
        Else : saveasmenu.PerformClick()
        End If
        
    End Sub


End Class
