' Runs the tests on one UI thread against the program's own Form1 default instance, which sits
' in this folder with BibleVB.exe and its data, and prints "N passed, N failed".
Module Harness
    Public ReadOnly Dir As String = Application.StartupPath
    Public ReadOnly Boxes As New List(Of String)
    Public ReadOnly BoxPlaces As New List(Of Rectangle)
    Private ReadOnly cases As New List(Of KeyValuePair(Of String, Action))
    Private WithEvents Closer As New Timer With {.Interval = 50}

    Public ReadOnly Property F As BibleVB.Form1
        Get
            Return BibleVB.My.MyProject.Forms.Form1
        End Get
    End Property

    Public Sub Add(name As String, body As Action)
        cases.Add(New KeyValuePair(Of String, Action)(name, body))
    End Sub

    ' Message boxes are modal: each one shown is recorded as "caption|text" with its place, and
    ' closed at the next tick, so that the program has had a moment to place it.
    Private seen As Form
    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name.Contains("MessageBox") Then
                If f IsNot seen Then
                    seen = f
                    Exit Sub
                End If
                ' Mono's message box draws its text itself and keeps it in msgbox_text.
                Dim t As String = f.Text & "|" & f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f).ToString
                Boxes.Add(t)
                BoxPlaces.Add(f.Bounds)
                f.Close()
                Exit Sub
            End If
        Next
    End Sub

    Public Sub Check(ok As Boolean, what As String)
        If Not ok Then Throw New Exception(what)
    End Sub

    Public Sub Same(expected As Object, actual As Object, what As String)
        If Not Object.Equals(expected, actual) Then Throw New Exception(what & ": expected <" & expected.ToString & "> got <" & If(actual, "Nothing").ToString & ">")
    End Sub

    Public Sub Raise(c As Control, method As String, e As EventArgs)
        Dim m = c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing)
        m.Invoke(c, New Object() {e})
        Application.DoEvents()
    End Sub

    Public Sub Key(c As Control, k As Keys)
        Raise(c, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Public Sub KeyUp(c As Control, k As Keys)
        Raise(c, "OnKeyUp", New KeyEventArgs(k))
    End Sub

    ' Keys typed into the reader after a click in it, which empties the search box
    ' (RTF1_MouseClick).
    Public Sub Type(c As Control, s As String)
        F.TextBox1.Text = ""
        For Each ch As Char In s.ToUpper
            Key(c, CType(AscW(ch), Keys))
        Next
    End Sub

    Public Sub Click(c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    ' A click (or double-click) with the caret just inside the given text of a text box.
    Public Sub ClickAt(r As TextBoxBase, text As String, Optional method As String = "OnClick")
        r.Select(r.Text.IndexOf(text) + 1, 0)
        Raise(r, method, EventArgs.Empty)
    End Sub

    ' The line of index/<name>.oat that starts with the id.
    Public Function IndexLine(name As String, id As String) As String
        For Each l In File.ReadAllLines(Path.Combine(Dir, "index", name & ".oat"))
            If l.StartsWith(id) Then Return l
        Next
        Return Nothing
    End Function

    ' Enter in the search box, as the program's TextBox1_KeyDown takes it.
    Public Sub Search(term As String)
        F.TextBox1.Text = term
        Key(F.TextBox1, Keys.Enter)
    End Sub

    ' Copies the index and media files and Oats.ini from one folder to another.
    Private Sub CopyState(from As String, target As String)
        For Each d In New String() {"index", "media"}
            Directory.CreateDirectory(Path.Combine(target, d))
            For Each fl In Directory.GetFiles(Path.Combine(from, d))
                File.Copy(fl, Path.Combine(target, d, Path.GetFileName(fl)), True)
            Next
        Next
        File.Copy(Path.Combine(from, "Oats.ini"), Path.Combine(target, "Oats.ini"), True)
    End Sub

    ' Each test starts from the shipped index folder and settings.
    Private Sub Restore(backup As String)
        CopyState(backup, Dir)
        For Each d In Directory.GetDirectories(Dir)
            If Not {"index", "media", "image", "Test"}.Contains(Path.GetFileName(d)) Then Directory.Delete(d, True)
        Next
        BibleVB.Module1.indexPath = "index"
    End Sub

    <STAThread>
    Sub Main()
        Dim backup = Path.Combine(Path.GetTempPath(), "biblevb-tests")
        If Directory.Exists(backup) Then Directory.Delete(backup, True)
        CopyState(Dir, backup)
        ' The README's start runs the program from its own folder.
        Environment.CurrentDirectory = Dir
        Closer.Start()
        JobTests.Register()
        Dim passed = 0, failed = 0
        For Each t In cases
            Restore(backup)
            Boxes.Clear()
            BoxPlaces.Clear()
            Try
                t.Value.Invoke()
                passed += 1
                Console.WriteLine("PASS " & t.Key)
            Catch ex As Exception
                failed += 1
                Dim inner = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
                Console.WriteLine("FAIL " & t.Key & ": " & inner.Message)
                Console.WriteLine(inner.StackTrace)
            End Try
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Environment.Exit(If(failed = 0, 0, 1))
    End Sub
End Module
