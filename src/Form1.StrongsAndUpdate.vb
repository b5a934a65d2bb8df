Imports System.IO
Imports System.Net

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its own resources even if disposing the
        ' designer component container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Private Sub RTF1_MouseClick(sender As Object, e As MouseEventArgs) Handles RTF1.MouseClick
        TextBox1.Text = ""
    End Sub

    Private Sub Play(s As Object)
        ' Acts as a toggle: while something is playing a call only stops it, so a second call is
        ' needed to load the requested clip.
        If Player.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            Player.Ctlcontrols.stop()
        Else
            ' The clip name is turned into a path to an mp3 of that name in the media folder under
            ' the start folder, and assigning URL hands it to the player.
            Dim fn As String = Application.StartupPath & "\media\" & s & ".mp3"
            Player.URL = fn
        End If
    End Sub


    Private Sub StopPlayer()
        ' Any error from the player control is swallowed, so calling this with nothing loaded has
        ' no visible effect.
        Try
            Player.Ctlcontrols.stop()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RTF6_KeyDown(sender As Object, e As KeyEventArgs) Handles RTF6.KeyDown
        If e.KeyCode = Keys.Escape Then
            RTF6.Visible = False
            DoLayout()
        End If
    End Sub

    Private Sub RTF6_Click(sender As Object, e As EventArgs) Handles RTF6.Click
        Dim sw, ts, s1 As String
        Dim ls As Integer
        Dim ns As Integer
        ' Only a click on the first word of RTF6 (caret at or before its first space) starts a
        ' search; with no space at all, only a click at position 0 gets through.
        ls = RTF6.SelectionStart
        ts = RTF6.Text
        ns = InStr(ts, " ")

        If ls > ns Then Exit Sub
        ts = ts.Substring(0, ns).Trim
        ' The first character of the token is always stripped; a leading "G" searches the lines
        ' after "Mal 4" up to the first line whose first three characters contain "ZZ", and any
        ' other letter searches from the start up to the first "Mat" line.
        If ts.Substring(0, 1) = "G" Then
            ts = ts.Substring(1)
            pt = "Mat"
            nd = "ZZ"
        Else
            ts = ts.Substring(1)
            pt = "Gen"
            nd = "Mat"
        End If
        ' StrongEntry is cut back to end with its last space, dropping its last word; with no
        ' space it becomes empty.
        ns = InStrRev(StrongEntry, " ", , CompareMethod.Text)
        StrongEntry = StrongEntry.Substring(0, ns)
        Dim line As String = ""
        Dim st, ld, lst As Integer
        Dim a(2) As String
        ts = ts.TrimEnd
        ' The number is wrapped in parentheses to match the tags in KJS.oat lines, e.g. "G430"
        ' becomes "(430)".
        ts = "(" & ts & ")"
        Dim reader As New System.IO.StreamReader(Application.StartupPath & "\KJS.oat")
        If pt = "Mat" Then
            While Not reader.EndOfStream
                line = reader.ReadLine
                If line <> "" Then
                    If InStr(line.Substring(0, 5), "Mal 4", CompareMethod.Text) Then
                        Exit While
                    End If
                End If
            End While
        End If
        Web.Visible = False
        LV1.View = View.Details
        LV1.FullRowSelect = True
        LV1.Columns.Add("Reference", 100)
        LV1.Columns.Add("Translation", 200)
        LV1.HeaderStyle = ColumnHeaderStyle.Clickable

        While Not reader.EndOfStream
            line = reader.ReadLine
            If line <> "" Then
                ' Finding the end marker nd in a line's first three characters stops the scan, so
                ' only lines of the chosen range are listed.
                If InStr(line.Substring(0, 3), nd, CompareMethod.Text) Then
                    Exit While
                End If
                ' st is the 1-based position of the tag's "(" and ld the ")" of the tag before it;
                ' the word is the text between them.
                st = InStr(line, ts, CompareMethod.Text)
                If st > 0 Then
                    ld = InStrRev(line, ")", st)
                    ' Fewer than three characters between them means this tag follows another tag,
                    ' so both positions step back one tag until a real gap is found or no earlier
                    ' ")" exists. Example: in "beginning (7225) God (430) (853) made", searching
                    ' "(853)" steps back so the word taken is "God".
                    While st - ld < 3
                        st = InStrRev(line, "(", ld) + 1
                        ld = InStrRev(line, ")", st)
                        If ld = 0 Then Exit While
                    End While

                    If line.Substring(ld, st - ld - 2).Trim = "" Then
                        s1 = line.Substring(ld, st - ld)
                    End If
                    ' The text runs from after ld's ")" to just before the tag; after a step back
                    ' it ends with the skipped tag's "(", which the replacements below strip.
                    sw = line.Substring(ld, st - ld - 1).Trim
                    sw = sw.Replace(",", "")
                    sw = sw.Replace(";", "")
                    sw = sw.Replace("?", "")
                    sw = sw.Replace("(", "")
                    sw = sw.Replace(".", "")
                    ' If a double space remains, only the part after the last one is kept as the
                    ' word.
                    ld = InStrRev(sw, "  ", , CompareMethod.Text)
                    If ld > 0 Then
                        sw = sw.Substring(ld)
                    End If
                    ns = InStr(line, "|", CompareMethod.Text)

                    ' The reference keeps its trailing "|" here; every later use cuts that last
                    ' character off.
                    a(0) = line.Substring(0, ns).TrimStart
                    a(1) = sw.TrimStart
                    LV1.Items.Add(New ListViewItem(New String(1) {a(0), a(1)}))
                    ' lst counts matches; below it is only tested for zero and then reused as
                    ' scratch.
                    lst += 1
                End If
            End If
        End While
        reader.Close()
        If lst > 0 Then
            LV1.View = View.Details
            LV1.Refresh()
            ' Selecting row 0 does not load context, since LV1_ItemSelectionChanged ignores index
            ' 0, so the first match is shown directly below.
            LV1.Items(0).Selected = True
            sw = LV1.Items(0).Text
            ' The first match's verse is found in KJV.oat by its reference text, after the same
            ' "Mal 4" skip when the range starts at "Mat".
            Dim reader1 As New System.IO.StreamReader(Application.StartupPath & "\KJV.oat")
            If pt = "Mat" Then
                While Not reader1.EndOfStream
                    line = reader1.ReadLine
                    If line <> "" Then
                        If InStr(line.Substring(0, 5), "Mal 4", CompareMethod.Text) Then
                            Exit While
                        End If
                    End If
                End While
            End If
            Do Until reader1.EndOfStream
                line = reader1.ReadLine
                lst += 1
                If line <> "" Then
                    If InStr(line, sw, CompareMethod.Text) Then
                        Exit Do
                    End If
                End If
            Loop
            reader1.Close()
            System.GC.Collect()
            StrongNum = True
            RTF6.Visible = False
            Label1.Text = "Strongs Number Search  " + StrongEntry & " Found: " & LV1.Items.Count.ToString
            Label1.Refresh()
            Label1.Visible = True
            Label13.Text = LV1.Items.Count & " Found"
            Label13.Refresh()
            lst = InStr(line, "|", CompareMethod.Text)
            Web.Visible = False
            Call GetStrongContext(line.Substring(0, lst - 1))
            LV1.Visible = True
            Button173.BackColor = Color.BlanchedAlmond
            Button170.Visible = False
            Strongs = False
            Call DoLayout()
            RTF1.Focus()

        End If
    End Sub


    ''' <summary>
    ''' Items.Clear keeps LV1's columns, unlike the Clear used on Escape.
    ''' </summary>
    Private Sub LVreset()
        LV1.Items.Clear()
        LV1.HeaderStyle = ColumnHeaderStyle.Clickable
        LV1.Visible = False
    End Sub

    Private Sub LV1_KeyDown(sender As Object, e As KeyEventArgs) Handles LV1.KeyDown
        If e.KeyCode = Keys.Escape Then
            LV1.Visible = False
            ' Clear removes columns as well as rows, so the next search adds its headers afresh.
            LV1.Clear()
            Web.Visible = True
            RTF1.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub LV1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles LV1.ItemSelectionChanged
        ' Reacts only while StrongNum is set and a row becomes selected; row 0 is left to the
        ' search that filled the list.
        If StrongNum And (e.IsSelected) Then
            Dim ln As String
            Dim ds As Integer
            ds = e.ItemIndex
            If ds = 0 Then
                Exit Sub
            End If
            LV1.Select()
            If LV1.SelectedItems.Count > 0 Then
                LV1.Items(ds).Selected = True
            End If
            ' The translated word, minus any "(", goes into srch(0); the reference loses its
            ' trailing "|" before its chapter is loaded.
            ln = LV1.SelectedItems(0).SubItems.Item(1).Text
            ln = ln.Replace("(", "")
            srch(0) = ln
            ln = LV1.SelectedItems(0).SubItems.Item(0).Text
            If ln.Length > 2 Then
                ln = ln.Substring(0, ln.Length - 1)
                Call GetStrongContext(ln)
            End If
        End If
    End Sub

    Private Sub LV3_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles LV3.ItemSelectionChanged
        If e.IsSelected Then
            Dim ln As String
            Dim ds As Integer
            ds = e.ItemIndex
            LV3.Select()
            If LV3.SelectedItems.Count > 0 Then
                LV3.Items(ds).Selected = True
            End If
            ln = LV3.SelectedItems(0).SubItems.Item(0).Text
            ' The chosen file name is kept in imglist for LV3_KeyUp to insert.
            imglist = ln
            If PictureBox2.Visible Then
                PictureBox2.Left = 200
                PictureBox2.Top = RTF1.Top
                PictureBox2.Width = RTF1.Width - 200
                PictureBox2.Height = RTF1.Height
                PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
                ' Image.FromFile holds its file until the image is disposed, so the old image is
                ' released before the next is loaded.
                If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
                PictureBox2.Image = Image.FromFile(Application.StartupPath & "/image/" & ln)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows kjvText from the first verse of the reference's chapter, then marks the selected LV1
    ''' row's word. Example: "Gen 1:5" is cut after its colon and given "1", so the text starts at
    ''' the first "Gen 1:1". A row of LV1 must be selected before this is called.
    ''' </summary>
    Private Sub GetStrongContext(st As String)
        Dim ln As String = ""
        Dim fn As Integer
        Dim ch As String = ""
        Strongs = False
        KjvMode = True
        par = 1
        ln = kjvText
        fn = InStr(st, ":")
        ch = st.Substring(0, fn) & "1"
        fn = InStr(ln, ch)
        Dim versepos As Integer = InStr(ln, st)
        ' A missing verse only shows a message; the method carries on.
        If versepos = 0 Then MsgBox("not found")
        RTF1.Text = ln.Substring(fn - 1)

        ' versepos is recomputed as the 0-based position of the reference within the chapter text
        ' now in RTF1.
        versepos = RTF1.Find(st)
        ' Earlier highlighting is reset to white before the new word is marked.
        RTF1.SelectAll()
        RTF1.SelectionBackColor = Color.White
        st = LV1.SelectedItems(0).SubItems.Item(1).Text
        ' The word is searched from the verse start on, so its first occurrence at or after the
        ' reference is marked.
        fn = RTF1.Find(st, versepos, RichTextBoxFinds.None)
        ' A word that is not found leaves nothing marked.
        If fn > 0 Then RTF1.Select(fn, st.Length) Else RTF1.SelectionLength = 0
        RTF1.SelectionBackColor = Color.Plum
        ' The caret returns to the verse start, and ScrollToCaret brings it into view.
        RTF1.Select(versepos, 0)
        RTF1.ScrollToCaret()
    End Sub

    Private Sub RTF1_LostFocus(sender As Object, e As EventArgs) Handles RTF1.LostFocus

    End Sub


    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            serifs = True
        Else
            serifs = False
        End If
        ' Both rich text fonts are reapplied so the new serifs setting takes effect at once.
        SetRtfFont(TextBox3.Text, 1)
        SetRtfFont(TextBox4.Text, 2)
    End Sub

    Private Sub Button175_Click(sender As Object, e As EventArgs) Handles Button175.Click
        ' The button colour is the toggle state: from NavajoWhite a click sets Allmode off with
        ' AllCount 5 and turns LightPink; from any other colour it sets Allmode on with AllCount
        ' 0. lastpt is reset either way.
        If Button175.BackColor = Color.NavajoWhite Then
            Button175.BackColor = Color.LightPink
            AllCount = 5
            Allmode = False
            lastpt = "  "
            TextBox1.Focus()
        Else
            Button175.BackColor = Color.NavajoWhite
            AllCount = 0
            Allmode = True
            lastpt = "  "
        End If
    End Sub


    Private Sub Web_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles Web.PreviewKeyDown
        ' Escape while the browser has focus closes RTF6 just as RTF6's own Escape does.
        If e.KeyCode = Keys.Escape Then
            If RTF6.Visible Then
                RTF6.Visible = False
                DoLayout()
            End If
        End If
    End Sub

    Private Sub Button169_Click_1(sender As Object, e As EventArgs) Handles Button169.Click
        Call AddTag("CF")
    End Sub

    Private Sub Button176_Click(sender As Object, e As EventArgs) Handles Button176.Click
        AddTag("PM")
        Call ShowAudioFiles()
    End Sub

    Private Sub Button177_Click(sender As Object, e As EventArgs) Handles Button177.Click

        AddTag("IMG")
        Call ShowImageFiles()

    End Sub
    ''' <summary>
    ''' Rebuilds RTF3.Text with the tag spliced in at the caret; replacing Text drops all colouring,
    ''' so RedTags repaints every tag, and the caret lands after the insert, e.g. caret 4 with "IMG"
    ''' ends at 7.
    ''' </summary>
    Sub AddTag(Tag As String)
        Dim cnt As Integer = Tag.Length
        Dim before, after As String
        Dim caret As Integer
        caret = RTF3.SelectionStart
        before = RTF3.Text.Substring(0, RTF3.SelectionStart)
        after = RTF3.Text.Substring(RTF3.SelectionStart)
        RTF3.Text = before & Tag & after
        Call RedTags(RTF3)
        RTF3.Select(caret + cnt, 0)
        RTF3.Focus()

    End Sub
    ''' <summary>
    ''' Keeps one 1-based cursor per tag (i for CF, k for PM, j for IMG); each finds its next
    ''' occurrence, colours it red in RTF3 and moves past it, and a cursor that finds nothing drops
    ''' to 0 and stops searching, so the loop ends when all three are 0.
    ''' </summary>
    Sub RedTags(RTF As RichTextBox)

        Dim txt As String
        Dim i, j, k As Integer
        txt = RTF.Text
        i = 1 : j = 1 : k = 1

        Do Until (i = 0 And j = 0) And k = 0
            ' The > 0 guards are needed because InStr raises an error for a start position of 0.
            If i > 0 Then i = InStr(i, txt, "CF")
            If k > 0 Then k = InStr(k, txt, "PM")
            If j > 0 Then j = InStr(j, txt, "IMG")
            If i = 0 And k = 0 And j = 0 Then Exit Do
            If i > 0 Then
                ' InStr positions are 1-based and Select is 0-based, hence the -1.
                RTF3.Select(i - 1, 2)
                RTF3.SelectionColor = Color.Red
                i += 2
            End If
            If k > 0 Then
                RTF3.Select(k - 1, 2)
                RTF3.SelectionColor = Color.Red
                k += 2
            End If
            If j > 0 Then
                RTF3.Select(j - 1, 3)
                RTF3.SelectionColor = Color.Red
                j += 2
            End If
        Loop


    End Sub

    Private Sub LV3_KeyUp(sender As Object, e As KeyEventArgs) Handles LV3.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' The caret is captured before Text is replaced, because the new text resets it.
            Dim pt As Integer = RTF3.SelectionStart
            If LV3.SelectedItems.Count > 0 Then
                Dim ln As String
                Dim s1, s2 As String
                ln = RTF3.Text
                s1 = ln.Substring(0, pt)
                s2 = ln.Substring(pt)
                ' The stored file name loses its last four characters, e.g. "map.jpg" is inserted
                ' as "map".
                imglist = imglist.Substring(0, imglist.Length - 4)
                RTF3.Text = s1 & imglist & s2
                RTF3.Refresh()
                RedTags(RTF3)
                PictureBox2.Visible = False
                LV3.Visible = False
            End If
        End If
    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim st As String
        Dim ts As String
        Dim n As Integer
        Dim fs As Integer
        Dim sw As String = "[KJV]" & vbCrLf
        Dim writer As StreamWriter

        ' The link text drives a sequence: "Index" builds KJ2.oat and becomes "Index2", "Index2"
        ' rebuilds KJ.oat in indexPath and hides the link, "Update" downloads and becomes
        ' "Install", and "Install" runs Update.exe. "Index2" is tested in a separate If, so one
        ' "Index" click runs both index steps.
        If LinkLabel1.Text = "Index" Then
            Dim readi As New StreamReader(Application.StartupPath & "\Test\kj.oat")
            Dim ndx As String
            ndx = readi.ReadToEnd
            readi.Close()
            ' The rebuild runs only when the test copy has no line starting "Gen 1:2]"; otherwise
            ' the link stays "Index".
            n = InStr(ndx, vbLf & "Gen 1:2]")
            If n = 0 Then
                Using client As WebClient = New WebClient()
                    Try
                        ' The old KJ.oat is kept as KJ1.oat before the download overwrites it; any
                        ' failure in these steps shows a message and abandons the click.
                        File.Delete(Application.StartupPath & "\index\KJ1.oat")
                        File.Copy(Application.StartupPath & "\index\KJ.oat", Application.StartupPath & "\index\KJ1.oat")

                        client.DownloadFile("http://www.updates.example/Oats/KJ.oat", Application.StartupPath & "\index\KJ.oat")
                    Catch ex As Exception
                        MsgBox("KJ.oat not found on remote server.")
                        Exit Sub
                    End Try
                End Using

                Dim reader As New StreamReader(indexPath & "\kj.oat")
                Dim reader1 As New StreamReader(Application.StartupPath & "\index\KJ.oat")
                Dim lt As String

                ' The first downloaded line is skipped as a header, so lt starts on the second.
                lt = reader1.ReadLine
                lt = reader1.ReadLine
                Label13.Visible = True
                While Not reader.EndOfStream
                    ndx = reader.ReadLine
                    n = InStr(ndx, "]")
                    ts = ndx.Substring(0, n)
                    ts = ts.Replace(" ", "")
                    If ts.ToUpper <> lt.ToUpper Then
                        ts = ts.Substring(0, 3).ToUpper
                    End If
                    ' Each old index line is paired with the current downloaded chapter line lt,
                    ' which is written with the old line's text from two characters past its "]";
                    ' lines starting "ZZ" on either side are not written.
                    If ndx.Substring(0, 2) <> "ZZ" And lt.Substring(0, 2) <> "ZZ" Then
                        If n < ndx.Length Then
                            sw = sw & lt & ndx.Substring(n + 1) & vbCrLf
                        Else
                            sw = sw & lt & vbCrLf
                        End If
                    End If
                    Label13.Text = lt
                    Label13.Refresh()
                    ' Downloaded lines after lt are copied verbatim until one ends exactly in
                    ' ":1]", which becomes lt for the next old line.
                    While Not reader1.EndOfStream
                        lt = reader1.ReadLine
                        fs = InStr(lt, "]")

                        If lt.Substring(fs - 3) = ":1]" Then
                            Exit While
                        Else
                            sw = sw & lt & vbCrLf
                        End If
                    End While
                End While
                reader.Close()
                reader1.Close()
                sw = sw & "ZZ]" & vbCrLf
                ' "ZZ]" closes the text and every "NT:" becomes "NT;", the form the next step
                ' splits on.
                sw = sw.Replace("NT:", "NT;")
                writer = My.Computer.FileSystem.OpenTextFileWriter(indexPath & "\KJ2.oat", False)
                writer.Write(sw)
                writer.Close()
                LinkLabel1.Text = "Index2"
            End If
        End If
        If LinkLabel1.Text = "Index2" Then
            Dim Tags(10) As String
            Dim IXTags(10) As Integer
            Dim Ctag As String = ""
            Dim m As Integer
            Dim lp, lb, lo, c, g As Integer
            Dim nexttag As String = ""
            Dim nextlen As Integer

            If Not File.Exists(Application.StartupPath & "\index\KJ2.oat") Then
                File.Copy(Application.StartupPath & "\index\KJ.oat", Application.StartupPath & "\index\KJ2.oat")
            End If
            Dim readi As New StreamReader(indexPath & "\kj2.oat")
            Dim readt As New StreamReader(Application.StartupPath & "\kjv.oat")
            ts = readi.ReadLine
            st = readt.ReadLine
            st = readt.ReadLine

            ' IXTags(n) holds the length of the n-th verse of the current chapter and Tags(n)
            ' collects index entries for that verse.
            IXTags(0) = st.Length
            ts = readi.ReadLine
            Tags(0) = ""
            sw = "[KJV]" & vbCrLf
            While Not readi.EndOfStream
                ' Only lines with "1]" in their first 12 characters count as chapter starts; the
                ' "]" then sits at 0-based index c.
                c = InStr(ts, "1]")
                If c > 0 And c < 13 Then
                    Tags(0) = ts.Substring(0, c + 1)
                    ' Anything from "NT;" on is held in Ctag and restored after the rewritten
                    ' entries.
                    g = InStr(ts, "NT;")
                    If g > 0 Then
                        Ctag = ts.Substring(g - 1)
                        ts = ts.Substring(0, g - 1)
                    Else
                        Ctag = ""
                    End If
                    n = 1
                    Do Until n > 10
                        Tags(n) = ""
                        IXTags(n) = 0
                        n += 1
                    Loop
                    n = 1
                    ' Up to ten verse lines are read in step from both files; a line with "1]"
                    ' starts the next chapter, so it and its length are saved for the next pass.
                    Do Until n > 10
                        If readt.EndOfStream Then Exit Do
                        st = readt.ReadLine
                        IXTags(n) = st.Length - 3
                        Tags(n) = readi.ReadLine
                        If InStr(Tags(n), "1]") Then
                            nexttag = Tags(n)
                            nextlen = IXTags(n)
                            Tags(n) = ""
                            Exit Do
                        End If
                        n += 1

                    Loop
                    Label13.Text = ts.Substring(0, 3)
                    Label13.Refresh()
                    Do
                        ' Entries after "]" read "offset,rest;" and 0-based c is always the
                        ' separator before the next entry; the loop ends at no comma, at "NT;", or
                        ' when the comma lies past the next ";".
                        lb = InStr(c, ts, ",")
                        If lb = 0 Then Exit Do
                        m = InStr(c + 2, ts, ";")
                        st = ts.Substring(m - 3, 3)
                        If st = "NT;" Or lb > m Then Exit Do
                        If lb > c And lb < m Then
                            st = ts.Substring(c + 1, lb - c - 2)
                            ' The offset counts from the chapter start and is rebased by
                            ' subtracting verse lengths. Example: lengths 40 and 30, offset 55: 55
                            ' is not below 40, so 15 remains and "15" plus the text from the comma
                            ' goes to Tags(1).
                            lp = Convert.ToInt32(st)
                            n = 0
                            While n < 11
                                If lp < IXTags(n) Then
                                    Tags(n) = Tags(n) & lp.ToString & ts.Substring(lb - 1, m - lb + 1)
                                    Exit While
                                End If
                                lp = lp - IXTags(n)
                                n += 1
                            End While
                        End If
                        ' An entry moved to a later verse is cut from the chapter line with c
                        ' unchanged; one kept in the first verse is passed by moving c onto its
                        ' ";".
                        If n > 0 Then
                            st = ts.Substring(0, c + 1)
                            c = st.Length - 1
                            ts = st & ts.Substring(m)

                        Else
                            c = m - 1
                        End If

                    Loop

                End If
                ' The chapter line with Ctag, then each verse's gathered entries, are written,
                ' stopping at the first empty slot.
                sw = sw & ts & Ctag & vbCrLf
                n = 1
                While n < 11
                    If Tags(n) = "" Then Exit While
                    sw = sw & Tags(n) & vbCrLf
                    n += 1
                End While
                ts = nexttag
                ' Every entry containing ",0," is removed from the preceding ";" or "]" through
                ' its closing ";". Example: "Gen 2:1]5,0,a;7,2,b;" becomes "Gen 2:1]7,2,b;".
                lo = InStr(ts, ",0,")
                Do While lo > 0
                    lp = InStrRev(ts, ";", lo)
                    If lp = 0 Then lp = InStrRev(ts, "]", lo)
                    n = lo
                    lo = lp
                    lp = InStr(n, ts, ";")
                    st = ts.Substring(lp)
                    ts = ts.Substring(0, lo) & st
                    lo = InStr(ts, ",0,")
                Loop
                Tags(0) = ""
                ' The saved next-chapter length becomes the first verse length for the next pass.
                IXTags(0) = nextlen

            End While
            readi.Close()
            readt.Close()
            Do
                Try
                    writer = My.Computer.FileSystem.OpenTextFileWriter(indexPath & "\KJ.oat", False)
                Catch ex As Exception
                    ' While the file cannot be written, the user may try again or give up.
                    If MsgBox(ex.Message, MsgBoxStyle.RetryCancel) = MsgBoxResult.Retry Then Continue Do
                    Exit Sub
                End Try
                Exit Do
            Loop
            writer.WriteLine(sw)
            writer.Close()
            Label13.Visible = False
            Label13.Text = ""
            Label13.Refresh()
            LinkLabel1.Visible = False
            Call DoLayout()
            Call Highlights()
        ElseIf LinkLabel1.Text = "Update" Then
            Download()
            ' The link switches to "Install" only once Oats.new exists.
            If File.Exists(Application.StartupPath & "\Oats.new") Then
                LinkLabel1.Text = "Install"
            End If
        ElseIf LinkLabel1.Text = "Install" Then
            Dim P As New Process
            ' Update.exe is started from the start folder and this form closes.
            P.Start(IO.Path.Combine(Application.StartupPath, "Update.exe"), "")
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Downloads Oats.new and Help.oat into the start folder one after the other, overwriting
    ''' existing copies; the Using block disposes the client afterwards.
    ''' </summary>
    Sub Download()
        Using client As WebClient = New WebClient()
            client.DownloadFile("http://www.updates.example/Oats/Oats.new", Application.StartupPath & "\Oats.new")
            client.DownloadFile("http://www.updates.example/Oats/Help.oat", Application.StartupPath & "\Help.oat")

        End Using
    End Sub

End Class
