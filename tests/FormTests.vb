<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test works on the process-wide Application.OpenForms and Application.Idle, so tests
''' running at once would see each other's forms; the assembly attribute above runs them one at a
''' time.
''' </summary>
Public Class FormTests

    ' Copies the test CHM into a new temp folder under each of the given names.
    Private Shared Function NewFolderWith(ParamArray names As String()) As String
        ' A random folder per test means the later file checks see only this test's output.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For Each name As String In names
            ' With no names, the folder stays empty.
            File.Copy(Path.Combine(AppContext.BaseDirectory, "data", "guide.chm"), Path.Combine(folder, name))
        Next
        Return folder
    End Function

    ' Shows the form, clicks Convert with the path in the box and returns the title and text of
    ' each message box that came up, closing it. Mono's message box keeps its text in a field.
    Private Shared Function Convert(form As CHM2Word_Windows.frmChm2Word, inputPath As String) As List(Of String)
        Dim boxes As New List(Of String)
        Dim closeBoxes As EventHandler =
            Sub()
                ' ToList takes a snapshot because Close removes the box from OpenForms during the
                ' loop.
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If box IsNot form Then
                        ' Each entry reads "title: text", for example "File not found: Please
                        ' enter a file".
                        boxes.Add(box.Text & ": " & box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                        box.Close()
                    End If
                Next
            End Sub
        form.Show()
        form.txtCHM.Text = inputPath
        ' A modal message box runs its own loop, which raises Idle, so closeBoxes runs while
        ' PerformClick is still blocked and lets it return.
        AddHandler Application.Idle, closeBoxes
        form.btnConvert.PerformClick()
        ' Removed so that boxes in later tests are not closed by this handler.
        RemoveHandler Application.Idle, closeBoxes
        Return boxes
    End Function

    <Fact>
    Public Sub StartsWithItsWindowAndExitEndsTheProgram()
        Dim title As String = Nothing
        Dim clickExit As EventHandler =
            Sub()
                ' TryCast gives Nothing until the first open form is the main window.
                Dim form = TryCast(Application.OpenForms.Cast(Of Form)().FirstOrDefault(), CHM2Word_Windows.frmChm2Word)
                ' The title check makes sure Exit is clicked only once, though Idle keeps firing.
                If form IsNot Nothing AndAlso form.Visible AndAlso title Is Nothing Then
                    title = form.Text
                    form.btnExit.PerformClick()
                End If
            End Sub
        AddHandler Application.Idle, clickExit
        ' Main returns only after its message loop ends, so reaching the asserts shows that Exit
        ' closed the program.
        CHM2Word_Windows.My.MyApplication.Main(New String() {})
        RemoveHandler Application.Idle, clickExit
        Assert.Equal("Chm To Word", title)
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact>
    Public Sub ConvertWithoutAFileAsksForOneAndConvertsNothing()
        Dim folder As String = NewFolderWith()
        Using form As New CHM2Word_Windows.frmChm2Word
            Dim boxes = Convert(form, Path.Combine(folder, "missing.chm"))
            Assert.Equal({"File not found: Please enter a file"}, boxes)
            Assert.Same(form.txtCHM, form.ActiveControl)
            Assert.False(form.lblMessage.Visible)
        End Using
        ' No .doc was written into the folder.
        Assert.Empty(Directory.GetFiles(folder))
    End Sub

    <Fact>
    Public Sub ConvertsAChmIntoADocBesideIt()
        Dim folder As String = NewFolderWith("guide.chm")
        Using form As New CHM2Word_Windows.frmChm2Word
            Dim labels As New List(Of String)
            ' Each progress update changes the label, so the list records "number : page" in
            ' order.
            AddHandler form.lblMessage.TextChanged, Sub() labels.Add(form.lblMessage.Text)
            Assert.Empty(Convert(form, Path.Combine(folder, "guide.chm")))
            ' The order is beta then alpha, following the contents file rather than the alphabet.
            Assert.Equal({"1 : beta.htm", "2 : alpha.htm"}, labels)
        End Using
        ' The output is the CHM's name with .doc, beside it, holding one line of page text per
        ' topic.
        Assert.Equal({"Beta page text", "Alpha page text"}, File.ReadAllLines(Path.Combine(folder, "guide.doc")))
    End Sub

    <Fact>
    Public Sub ConvertsEveryChmOfAFolder()
        Dim folder As String = NewFolderWith("one.chm", "two.chm")
        Using form As New CHM2Word_Windows.frmChm2Word
            ' A folder path converts each .chm inside it, and no box comes up.
            Assert.Empty(Convert(form, folder))
        End Using
        Assert.True(File.Exists(Path.Combine(folder, "one.doc")))
        Assert.True(File.Exists(Path.Combine(folder, "two.doc")))
    End Sub

    <Fact>
    Public Sub AFileThatIsNoChmShowsTheErrorAndWritesNoDoc()
        Dim folder As String = NewFolderWith()
        Dim notChm As String = Path.Combine(folder, "notes.chm")
        File.WriteAllText(notChm, "plain text")
        Using form As New CHM2Word_Windows.frmChm2Word
            Dim boxes = Convert(form, notChm)
            Assert.Single(boxes)
            Assert.StartsWith("Error: ", boxes(0))
            ' The thrown message carries the CHM path, and the box text shows it.
            Assert.Contains(notChm, boxes(0))
        End Using
        Assert.False(File.Exists(Path.Combine(folder, "notes.doc")))
    End Sub
End Class
