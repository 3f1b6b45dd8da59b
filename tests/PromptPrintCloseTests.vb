Imports System.IO

Public Class PromptPrintCloseTests
    <Fact>
    Public Sub EachPromptAsksAgainWhenOutOfRangeAndTakesItsDefaultWhenBlank()
        WithForm(Sub(form)
                     ' Each tuple holds a prompt box, a reply it must refuse, a reply it keeps and
                     ' the default it takes for a blank reply; for TextBox8, 200 is refused, 75
                     ' kept, and a blank gives 50.
                     For Each prompt In {Tuple.Create(form.TextBox8, "200", "75", "50"), Tuple.Create(form.TextBox9, "90", "10", "3"),
                                         Tuple.Create(form.TextBox13, "130", "110", "100"), Tuple.Create(form.TextBox14, "45", "30", "25"),
                                         Tuple.Create(form.TextBox19, "5", "12", "15")}
                         Dim answered = Answer({prompt.Item2, prompt.Item3})
                         Raise(prompt.Item1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
                         ' Two answered dialogs show that the box asked once more after the
                         ' refused reply and then accepted the second one.
                         Assert.Equal({prompt.Item2, prompt.Item3}, answered)
                         Assert.Equal(prompt.Item3, prompt.Item1.Text)
                         ' This call replaces the earlier responder, so the blank reply starts a
                         ' fresh count.
                         answered = Answer({""})
                         Raise(prompt.Item1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
                         Assert.Equal(prompt.Item4, prompt.Item1.Text)
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub PrintPutsTheWholeFormOnTheDefaultPrinter()
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Maps each PDF in the user's PDF folder to its last write time, so Except against the
        ' earlier map finds files that are new or rewritten.
        Dim written = Function() If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf"), {}).ToDictionary(Function(file) file, AddressOf File.GetLastWriteTimeUtc)
        Dim before = written()
        WithForm(Sub(form)
                     form.Button1.PerformClick()
                     form.Button2.PerformClick()
                     ' The PDF printer stands in for the printer: the page holds the form as one picture of its size.
                     Dim printed As String = ""
                     ' Polls for up to 300 rounds of 100 ms until the new files' text holds the
                     ' end marker.
                     For wait = 1 To 300
                         printed = String.Concat(written().Except(before).Select(Function(pdf) File.ReadAllText(pdf.Key)))
                         If printed.Contains("%%EOF") Then Exit For
                         Threading.Thread.Sleep(100)
                     Next
                     Assert.StartsWith("%PDF", printed)
                     ' The image width and height equal the form's, since the page is the form's
                     ' on-screen bounds copied as one picture.
                     Assert.Matches(String.Format("/Width\s+{0}\s+/Height\s+{1}\s", form.Width, form.Height), printed)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CloseEndsTheForm()
        WithForm(Sub(form)
                     form.Button3.PerformClick()
                     Assert.True(form.IsDisposed)
                     Assert.Empty(Application.OpenForms)
                 End Sub)
    End Sub
End Class
