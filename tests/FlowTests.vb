''' <summary>
''' Drives the main window and its Flow child as the program joins them. Dialogs are answered
''' from a Timer, as a user would answer them.
''' </summary>
Public Class FlowTests
    Implements IDisposable

    Private ReadOnly main As New MDI
    Private ReadOnly flow As Flow
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private Const RedRtf As String = "{\rtf1{\colortbl;\red255\green0\blue0;}\cf1 red\cf0  text\par}"

    Public Sub New()
        IO.Directory.CreateDirectory(folder)
        ' Showing the main window raises its Load event, which creates the Flow child and makes it
        ' an MDI child, so MdiChildren(0) holds a child only after this call.
        main.Show()
        flow = CType(main.MdiChildren(0), Flow)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the main window also disposes its MDI children, so no window from this test
        ' outlives it; the temporary folder and every file the test wrote in it are then removed
        ' recursively.
        main.Dispose()
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Depth-first search through nested controls for the first one whose Text matches exactly,
    ''' mnemonic ampersands included, returning Nothing when no control matches.
    ''' </summary>
    Private Shared Function Find(ByVal parent As Control, ByVal text As String) As Control
        For Each c As Control In parent.Controls
            If c.Text = text Then Return c
            Dim found As Control = Find(c, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>When the next modal dialog shows, fill sets its fields and the button named is clicked.</summary>
    Private Shared Sub Answer(ByVal button As String, Optional ByVal fill As Action(Of Form) = Nothing)
        ' A Windows Forms timer ticks on the UI thread, and ShowDialog keeps pumping messages
        ' while it waits, so the tick can reach a dialog opened by a blocking PerformClick; Answer
        ' must therefore be called before the click that opens the dialog.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Until a modal form is open the tick does nothing and the
                                   ' timer tries again 100 ms later.
                                   Dim dialog As Form = Application.OpenForms.OfType(Of Form).LastOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   ' Stopping first means each call to Answer handles exactly one
                                   ' dialog.
                                   timer.Stop()
                                   If fill IsNot Nothing Then fill(dialog)
                                   ' With no button name the dialog is closed directly, which
                                   ' suits the print preview window.
                                   If button Is Nothing Then dialog.Close() Else CType(Find(dialog, button), Button).PerformClick()
                               End Sub
        timer.Start()
    End Sub

    Private Shared Sub AnswerFile(ByVal button As String, ByVal path As String)
        ' The file name is typed into the first editable (DropDown style) combo box of the file
        ' dialog before the button is clicked.
        Answer(button, Sub(d) d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path)
    End Sub

    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim path As String = IO.Path.Combine(folder, name)
        IO.File.WriteAllText(path, text)
        Return path
    End Function

    Private Shared Function Lines(ByVal count As Integer) As String
        Return String.Join(vbLf, Enumerable.Range(1, count).Select(Function(i) "line " & i))
    End Function

    Private Shared Function Run(ByVal command As String, ByVal arguments As String) As String
        Dim process As Process = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading standard output to its end returns only after the process closes its output.
        Return process.StandardOutput.ReadToEnd()
    End Function

    ''' <summary>Waits for CUPS to finish its jobs and returns the text of the newest PDF that its PDF printer wrote since start, a form feed ending each page.</summary>
    Private Shared Function Printed(ByVal start As Date) As String
        Dim pdf As IO.FileInfo = Nothing
        For wait As Integer = 1 To 100
            ' The PDF folder under HOME is created if absent, and only files written after start
            ' are considered, so a PDF left by an earlier test is never returned.
            pdf = IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")).GetFiles("*.pdf").OrderBy(Function(f) f.LastWriteTimeUtc).LastOrDefault(Function(f) f.LastWriteTimeUtc > start)
            ' Empty output from "lpstat -o" means no jobs are queued; with 100 tries of 200 ms the
            ' wait gives up after about 20 seconds.
            If pdf IsNot Nothing AndAlso Run("lpstat", "-o") = "" Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.NotNull(pdf)
        ' A "-" as the output file makes pdftotext write to standard output; the path is quoted in
        ' case it holds spaces.
        Return Run("pdftotext", """" & pdf.FullName & """ -")
    End Function

    Private Shared Function ColorOf(ByVal path As String, ByVal word As String) As Color
        Using box As New RichTextBox
            box.LoadFile(path)
            ' Only the first occurrence of the word is selected, so the colour returned is that of
            ' its characters.
            box.Select(box.Text.IndexOf(word), word.Length)
            Return box.SelectionColor
        End Using
    End Function

    <Fact> Sub StartOpensOneFlowWithItsMenus()
        Assert.True(main.IsMdiContainer)
        Assert.StartsWith("Flowpad Beta", main.Text)
        Assert.Single(main.MdiChildren)
        ' The menu captions are compared with their mnemonic ampersands, in menu order.
        Assert.Equal({"&File", "&Edit", "Q&uick Color", "Forma&t", "&Help"}, flow.MainMenu1.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
    End Sub

    <Fact> Sub EditCutCopyPasteSelectAll()
        Dim box As RichTextBox = flow.RichTextBox1
        box.Text = "one two"
        Clipboard.SetText("before")
        ' With an empty selection, copy and cut must leave both the clipboard and the text as they
        ' were.
        box.Select(0, 0)
        flow.copymenu.PerformClick()
        flow.cutmenu.PerformClick()
        Assert.Equal("before", Clipboard.GetText())
        Assert.Equal("one two", box.Text)
        box.Select(0, 3)
        flow.copymenu.PerformClick()
        Assert.Equal("one", Clipboard.GetText())
        box.Select(3, 4)
        flow.cutmenu.PerformClick()
        Assert.Equal(" two", Clipboard.GetText())
        Assert.Equal("one", box.Text)
        box.Select(0, 0)
        flow.pastemenu.PerformClick()
        ' Pasting " two" at position 0 of "one" gives " twoone".
        Assert.Equal(" twoone", box.Text.TrimEnd())
        flow.selectallmenu.PerformClick()
        Assert.Equal(box.TextLength, box.SelectionLength)
    End Sub

    <Fact> Sub QuickColorColoursTheSelection()
        flow.RichTextBox1.Text = "colour"
        ' Each colour goes onto characters 1 to 3 of "colour", and character 0 is then checked to
        ' be still black, so the colour is held to the selection; colours are compared by ARGB
        ' because Color equality also compares names.
        For Each pair In {Tuple.Create(flow.redmenu, Color.Red), Tuple.Create(flow.bluemenu, Color.Blue), Tuple.Create(flow.greenmenu, Color.Green), Tuple.Create(flow.blackmenu, Color.Black)}
            flow.RichTextBox1.Select(1, 3)
            pair.Item1.PerformClick()
            Assert.Equal(pair.Item2.ToArgb(), flow.RichTextBox1.SelectionColor.ToArgb())
            flow.RichTextBox1.Select(0, 1)
            Assert.Equal(Color.Black.ToArgb(), flow.RichTextBox1.SelectionColor.ToArgb())
        Next
    End Sub

    <Fact> Sub FormatGivesTheSelectionTheChosenFontAndColour()
        flow.RichTextBox1.Text = "format"
        flow.RichTextBox1.Select(0, 3)
        Answer("OK", Sub(d)
                         ' The font dialog's list boxes are taken in control order, the first
                         ' being used as the size list and the third as the font name list.
                         Dim lists As ListBox() = d.Controls.OfType(Of ListBox).ToArray()
                         lists(0).SelectedIndex = lists(0).FindStringExact("20")
                         lists(2).SelectedIndex = lists(2).FindStringExact("DejaVu Serif")
                     End Sub)
        flow.fontmenu.PerformClick()
        Assert.Equal("DejaVu Serif", flow.RichTextBox1.SelectionFont.Name)
        Assert.Equal(20, flow.RichTextBox1.SelectionFont.Size)
        ' The colour dialog starts with the colour set here, so clicking OK hands Orange to the
        ' selection.
        flow.ColorDialog1.Color = Color.Orange
        Answer("OK")
        flow.fontcolormenu.PerformClick()
        Assert.Equal(Color.Orange.ToArgb(), flow.RichTextBox1.SelectionColor.ToArgb())
    End Sub

    <Fact> Sub AboutOpensAbout()
        flow.aboutmenu.PerformClick()
        ' Single also checks that exactly one About window is open.
        Dim about As About = Application.OpenForms.OfType(Of About).Single()
        Assert.True(about.Visible)
        about.Close()
    End Sub

    <Fact> Sub CloseClosesTheWindowAndLeavesTheMainWindow()
        flow.closemenu.PerformClick()
        Assert.True(flow.IsDisposed)
        Assert.Empty(main.MdiChildren)
        Assert.True(main.Visible)
    End Sub

    <Fact> Sub NewOpensASecondFlowInTheMainWindow()
        flow.newmenu.PerformClick()
        Assert.Equal(2, main.MdiChildren.Length)
    End Sub

    <Fact> Sub OpenShowsTheFileAndItsPath()
        Dim path As String = WriteFile("a.cbf", RedRtf)
        AnswerFile("Open", path)
        flow.openmenu.PerformClick()
        Assert.Equal("red text", flow.RichTextBox1.Text.Trim())
        flow.RichTextBox1.Select(0, 3)
        Assert.Equal(Color.Red.ToArgb(), flow.RichTextBox1.SelectionColor.ToArgb())
        ' The window title becomes the file path followed by " - Flowpad Beta".
        Assert.Equal(path & " - Flowpad Beta", flow.Text)
    End Sub

    <Fact> Sub SaveAsWritesRtfThatKeepsItsColour()
        Dim path As String = IO.Path.Combine(folder, "b.cbf")
        flow.RichTextBox1.Text = "blue text"
        flow.RichTextBox1.Select(0, 4)
        flow.bluemenu.PerformClick()
        AnswerFile("Save", path)
        flow.saveasmenu.PerformClick()
        ' An RTF header, rather than plain text, is what lets the blue colour survive the round
        ' trip checked next.
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(path))
        Assert.Equal(Color.Blue.ToArgb(), ColorOf(path, "blue").ToArgb())
        Assert.Equal(path & " - Flowpad Beta", flow.Text)
    End Sub

    <Fact> Sub SaveGoesToTheLatestOpenOrSaveAs()
        Dim saved As String = IO.Path.Combine(folder, "saved.cbf")
        Dim opened As String = WriteFile("opened.cbf", RedRtf)
        flow.RichTextBox1.Text = "first"
        AnswerFile("Save", saved)
        ' With no file opened or saved yet, Save shows a save dialog, which is answered here.
        flow.savemenu.PerformClick()
        Dim before As String = IO.File.ReadAllText(saved)
        AnswerFile("Open", opened)
        flow.openmenu.PerformClick()
        flow.RichTextBox1.AppendText(" changed")
        ' No dialog is answered for this Save, so it must write to the file opened last without
        ' asking.
        flow.savemenu.PerformClick()
        Assert.Contains("changed", IO.File.ReadAllText(opened))
        Assert.Equal(Color.Red.ToArgb(), ColorOf(opened, "red").ToArgb())
        Assert.Equal(before, IO.File.ReadAllText(saved))
    End Sub

    <Fact> Sub CancelledOpenOrSaveAsChangesNothing()
        Dim path As String = WriteFile("c.cbf", RedRtf)
        flow.RichTextBox1.Text = "kept"
        AnswerFile("Cancel", path)
        flow.openmenu.PerformClick()
        AnswerFile("Cancel", path)
        flow.saveasmenu.PerformClick()
        Assert.Equal("kept", flow.RichTextBox1.Text)
        ' After both dialogs are cancelled the title keeps its starting value "Flow".
        Assert.Equal("Flow", flow.Text)
        Assert.Equal(RedRtf, IO.File.ReadAllText(path))
    End Sub

    <Fact> Sub PrintPreviewShowsEveryPageWithInk()
        flow.RichTextBox1.Text = Lines(120)
        Dim pages As Integer = 0
        ' Each PrintPage event counts one page the preview rendered, and the tick then steps
        ' through that many pages.
        AddHandler flow.PrintDocument1.PrintPage, Sub(s, e) pages += 1
        Dim ink As New List(Of Integer)
        Answer(Nothing, Sub(d)
                            Dim view As PrintPreviewControl = flow.PrintPreviewDialog1.PrintPreviewControl
                            ' One page at a time at zoom 1, so each StartPage value puts a single
                            ' page into the snapshot.
                            view.Rows = 1
                            view.Columns = 1
                            view.Zoom = 1
                            For page As Integer = 0 To pages - 1
                                view.StartPage = page
                                Using shot As New Bitmap(view.Width, view.Height)
                                    view.DrawToBitmap(shot, view.ClientRectangle)
                                    ' A pixel whose brightness is below 0.3 is counted as ink, and
                                    ' every pixel of the snapshot is checked.
                                    ink.Add(Enumerable.Range(0, shot.Width * shot.Height).Count(Function(i) shot.GetPixel(i Mod shot.Width, i \ shot.Width).GetBrightness() < 0.3))
                                End Using
                            Next
                        End Sub)
        flow.printpreview.PerformClick()
        Assert.True(pages > 1)
        Assert.All(ink, Sub(dark) Assert.True(dark > 0))
    End Sub

    <Fact> Sub PrintWritesAPdfWithTheText()
        Dim start As Date = Date.UtcNow
        flow.RichTextBox1.Text = "printed words"
        Answer("OK")
        flow.printmenu.PerformClick()
        Assert.Contains("printed words", Printed(start))
    End Sub

    <Fact> Sub PrintAfterAPreviewWithAPageRangePrintsOnlyThosePages()
        Dim start As Date = Date.UtcNow
        flow.RichTextBox1.Text = Lines(120)
        ' The preview is opened and closed first, so the print that follows reuses the document
        ' after a preview has run.
        Answer(Nothing)
        flow.printpreview.PerformClick()
        Answer("OK", Sub(d)
                         ' Choosing "Pa&ges" with 2 as both the first and last page asks for page
                         ' 2 alone.
                         CType(Find(d, "Pa&ges"), RadioButton).Checked = True
                         Dim range As TextBox() = Find(d, "Print range").Controls.OfType(Of TextBox).ToArray()
                         range(0).Text = "2"
                         range(1).Text = "2"
                     End Sub)
        flow.printmenu.PerformClick()
        Dim text As String = Printed(start)
        ' pdftotext ends each page with a form feed, so one form feed means one printed page.
        Assert.Equal(1, text.Count(Function(c) c = ChrW(12)))
        Assert.Contains("line 60", text)
        Assert.DoesNotContain("line 1" & vbLf, text)
        Assert.DoesNotContain("line 120", text)
    End Sub
End Class
