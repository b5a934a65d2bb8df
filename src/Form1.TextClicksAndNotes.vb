' Handles the reader's clicks and keys around the main text box RTF1, the note editor RTF3, the
' Strong's panel RTF6 and the interlinear Web browser. A click in RTF1 can do one of three things:
' look up a Strong's number in parentheses, toggle the note of a marked paragraph, or open an
' empty editor on a paragraph id. The clicked id is stored in curpar, which SaveNote later uses to
' rewrite the matching record line in an .oat index file. Notes follow an "NT;" marker, with line
' breaks stored as "<R>".
Imports System.IO
Imports System.IO.File
Imports System.Threading.Thread
Imports System.Globalization.CultureInfo

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides by mode and caret position what a click means. With Strongs on, the text between the
    ''' nearest "(" before the caret and ")" after it is looked up; e.g. in "ab(123)c" "(" is at 3
    ''' and ")" at 7 (1-based), so Substring(3, 3) gives "123". Otherwise a click inside a painted
    ''' note mark toggles that note, and a click on a paragraph id opens the editor.
    ''' </summary>
    Private Sub RTF1_Click(sender As Object, e As EventArgs) Handles RTF1.Click
        Button8.BackColor = SystemColors.ControlLight
        Button8.Refresh()

        Dim st, en, start, leng As Integer
        Dim s, temp, note, par As String

        s = RTF1.Text
        RtfText = s

        If Strongs Then
            ' InStrRev and InStr are 1-based while SelectionStart is 0-based; Math.Max keeps the
            ' start at 1 or more so a click at position 0 does not fail.
            st = InStrRev(s, "(", Math.Max(1, RTF1.SelectionStart))
            en = InStr(Math.Max(1, RTF1.SelectionStart), s, ")")

            ' A gap of 8 or more, or no ")" after the "(", is not treated as a Strong's number, and
            ' the click falls through without a lookup.
            If (en - st) < 8 And en > st Then
                temp = s.Substring(st, en - st - 1)
                ShowStrongs(temp)
                DoLayout()
                Exit Sub
            End If
        Else

            ' A click inside a mark that Highlights painted for a note shows that note.
            If NoteMarks.Exists(Function(m) RTF1.SelectionStart > m.Item1 And RTF1.SelectionStart <= m.Item1 + m.Item2) Then

                'is user clicking on a bookmarked entry?
                If KjvMode Then
                    ' In KJV mode the id is read from the first 20 characters of the clicked line:
                    ' everything before "|", leading spaces trimmed, with "]" added.
                    start = RTF1.GetFirstCharIndexOfCurrentLine
                    note = RTF1.Text.Substring(start, 20)
                    st = InStr(note, "|")
                    par = note.Substring(0, st - 1).TrimStart & "]"
                Else
                    ' Other texts carry the id in brackets; par runs from the character after "["
                    ' through "]", e.g. "x[ab]" gives st 2, en 5 and par "ab]".
                    st = InStrRev(s, "[", RTF1.SelectionStart)
                    en = InStr(RTF1.SelectionStart, s, "]")
                    par = s.Substring(st, en - st)
                End If


                ' Clicking the note that is already showing hides it again; LastNote is cleared so
                ' the next click reopens it, and LV2 comes back only if it holds more than one
                ' item.
                If RTF3.Visible And par = LastNote Then
                    HideNote()
                    LastNote = ""
                    If LV2.Items.Count > 1 Then
                        LV2.Visible = True
                    End If
                    Exit Sub

                Else
                    If KjvMode Then
                        temp = "KJ"
                    Else
                        temp = pt
                    End If

                    ' The whole index file is read; its name comes from GetIndex, keyed by "KJ" in
                    ' KJV mode and by pt otherwise.
                    Dim sr As New StreamReader(Application.StartupPath & "\" & indexPath & "\" & GetIndex(temp) & ".oat")
                    temp = sr.ReadToEnd()
                    sr.Close()

                    If KjvMode Then ' find ' the proper ' Bible book
                        ' KJV ids are searched with the book in front, as biblebook & par; a
                        ' missing key stops with a message.
                        st = InStr(temp, biblebook & par)
                        If st = 0 Then
                            MsgBox("invalid biblebook in RTF1_c")
                            Exit Sub
                        End If

                    Else
                        ' Here st becomes a 0-based index, so a missing key gives -1 and the next
                        ' check exits.
                        st = InStr(temp, par) - 1
                    End If
                    If st < 0 Then Exit Sub
                    ' The record is the rest of its line; the length en - st - 1 drops the line
                    ' feed and the character before it.
                    en = InStr(st + 1, temp, vbLf)

                    If en = 0 Or st < 0 Then Exit Sub
                    temp = temp.Substring(st, en - st - 1)
                    ' st is the 1-based position of "N", so Substring(st + 2) starts just after
                    ' ";". A record with no marker shows nothing.
                    st = InStr(temp, "NT;")

                    If st > 0 Then
                        temp = temp.Substring(st + 2)
                        ' curpar tells SaveNote which record to rewrite, and LastNote lets a
                        ' repeat click on this mark hide the note.
                        curpar = par
                        LastNote = curpar
                        ShowNote(temp)
                        DoLayout()
                        Label1.Visible = True
                        RTF3.Visible = True
                        LV2.Visible = False
                        Exit Sub
                    End If
                End If

            Else

                ' testing to find numeric bookmark digit
                start = RTF1.SelectionStart
                ' Moving 0 to 1 keeps the later 1-based InStr and InStrRev calls in range.
                If start = 0 Then start = 1
                leng = RTF1.SelectedText.Length
                ' A drag selection is not taken as a click on an id.
                If leng > 0 Then
                    Exit Sub
                End If

                s = RTF1.Text
                If KjvMode Then
                    ' The editor opens only when the click lands strictly inside the span from fpt
                    ' to fpt plus the id's length; a click there while a note is shown hides it
                    ' instead.
                    curpar = GetKjvParid(start, False)
                    If start > fpt And start < fpt + curpar.Length Then
                        If RTF3.Visible Then
                            HideNote()
                            Exit Sub
                        End If
                        RTF3.Text = ""
                        OpenNote()
                    End If
                Else ' original format notes

                    Label2.Text = start.ToString

                    Label2.Visible = True
                    Label2.Refresh()

                    st = InStrRev(s, "[", start)
                    en = InStr(start, s, "]")
                    ' The click counts as on a bracketed id only when "[" is fewer than 15
                    ' characters before the caret and "]" lies after it, fewer than 15 on; e.g.
                    ' "[" at 40, a click at 45 and "]" at 48 qualifies.
                    If start - st < 15 And en - start < 15 And en - start > 0 Then

                        curpar = s.Substring(st, en - st)

                        ' No note mark covered this click, so the editor starts empty for a new
                        ' note on curpar.
                        RTF3.Text = "" ' note
                        OpenNote()

                    Else
                        ' A click away from any id puts the caret back and closes an open editor.
                        RTF1.SelectionStart = start ' deselect selected bookmark
                        If RTF3.Visible Then
                            HideNote()
                            DoLayout()
                            RTF1.SelectionStart = start
                        End If
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Docks the 200-pixel editor RTF3 at the bottom of the client area and shrinks the main view
    ''' (Web when Linear, else RTF1) by 227 pixels, with Panel1 as a 24-pixel bar above it. HideNote
    ''' restores the 27-pixel margin. Focus moves to the editor for typing.
    ''' </summary>
    Private Sub OpenNote()
        Button76.Text = "SAVE"
        Button76.Refresh()

        Button76.Visible = True

        RTF3.Visible = True

        ' The Strong's list LV2 stays visible while StrongNum is set.
        If Not StrongNum Then LV2.Visible = False
        RTF3.Height = 200
        If Linear Then
            Web.Height = ClientRectangle.Height - 227
        Else
            RTF1.Height = ClientRectangle.Height - 227
        End If
        RTF3.Top = ClientRectangle.Height - RTF3.Height
        Panel1.Left = 0
        Panel1.Height = 24
        Panel1.Width = RTF1.Width
        Panel1.Visible = True
        Button76.Visible = True
        RTF3.Focus()
    End Sub

    ''' <summary>
    ''' Undoes OpenNote: hides the editor, its bar, the save button and the file list LV3, and gives
    ''' the main view back all but 27 pixels.
    ''' </summary>
    Private Sub HideNote()
        RTF3.Visible = False
        Panel1.Visible = False
        Button76.Visible = False
        LV3.Visible = False
        If Linear Then
            Web.Height = ClientRectangle.Height - 27
        Else
            RTF1.Height = ClientRectangle.Height - 27
        End If
    End Sub
    ''' <summary>
    ''' Writes the editor's text into the record for curpar in an .oat index file. The key n is
    ''' built from curpar, or from book and chapter for interlinear notes. The file is split into
    ''' the text before the record, the record line hdr and the rest f. hdr is updated after its
    ''' "NT;" marker, and the three parts are written back over the file. Highlights then repaints
    ''' the marks and RTF1 scrolls back to the paragraph.
    ''' </summary>
    Private Sub SaveNote()
        Dim st, en As Integer
        Dim temp As String
        Dim txt As String
        Dim hdr As String = ""
        Dim n As String = ""
        Dim k As String = ""
        Dim f, h, t As String
        Dim id As String
        ' curpar is kept in temp to find the paragraph again once Highlights has redrawn the text.
        temp = curpar
        txt = RTF1.Text
        If txt <> "" Then

            If KjvMode Then
                k = biblebook

                st = InStr(curpar, " ")

                If st > 0 Then
                    ' The id's last character is replaced with "]"; an id without a space also
                    ' gets biblebook in front.
                    n = curpar.Substring(0, curpar.Length - 1) & "]"
                Else
                    n = biblebook & curpar.Substring(0, curpar.Length - 1) & "]"

                End If
                If Linear Then

                    ndxpath = Application.StartupPath & "\" & indexPath & "\KJIL.oat"

                    ' Interlinear notes are kept per chapter, under the chapter shown, e.g. "Gen1]".
                    n = biblebook & biblechap & "]"
                Else

                    ndxpath = Application.StartupPath & "\" & indexPath & "\KJ.oat"

                End If

            Else
                ' Non-KJV files are picked by the first two characters of the id; the key is the
                ' id through "]" with leading spaces trimmed, set only when "]" is fewer than 4
                ' characters past the first ".".
                k = curpar.Substring(0, 2)
                ndxpath = Application.StartupPath & "\" & indexPath & "\" & GetIndex(k) & ".oat"

                k = curpar
                st = InStr(k, ".")
                en = InStr(k, "]")
                If en - st < 4 Then
                    n = k.Substring(0, en).TrimStart
                End If
            End If

            n = n.Replace(" ", "")
            Dim sr As New StreamReader(ndxpath)
            id = sr.ReadToEnd()
            sr.Close()

            st = InStr(id, n)
            If st <> 0 Then

                ' n is reused for all text before the record. en is the 1-based position of the CR
                ' ending the record, so hdr holds the record without its CRLF and f starts just
                ' after it.
                n = id.Substring(0, st - 1)
                en = InStr(st, id, vbCrLf)
                hdr = id.Substring(st - 1, en - st)

                f = id.Substring(en + 1)
                t = RTF3.Text
                ' Line breaks are stored as "<R>" so the note stays on its record's single line; a
                ' note starting with two breaks counts as empty, and the length check keeps
                ' Substring(0, 6) in range.
                t = t.Replace(vbCrLf, "<R>")
                t = t.Replace(vbLf, "<R>")
                If t.Length > 5 AndAlso t.Substring(0, 6) = "<R><R>" Then
                    t = ""
                End If

                ' An empty note closes the editor at once.
                If t = "" Then
                    RTF3.Visible = False
                    Panel1.Visible = False
                    If Linear Then
                        Web.Height = ClientRectangle.Height - 27
                    Else
                        RTF1.Height = ClientRectangle.Height - 27
                    End If
                End If

                st = InStr(hdr, "NT;")

                ' A position of 0 means the record has no "NT;" yet, so the marker and note are
                ' appended; otherwise the existing note is edited.
                If st < 3 Then
                    hdr = hdr & "NT;" & t & vbCrLf ' adding new note
                Else
                    If Linear And t.Length > 6 AndAlso Web.Document IsNot Nothing Then

                        ' In the interlinear view a note starting with ">" is tagged with the
                        ' scroll offset of the page element "scr"; e.g. ScrollTop 340 turns ">see
                        ' here" into "<340>see here", and each "<R>>" becomes "<R><340>".
                        Dim x As Integer = Web.Document.GetElementById("scr").ScrollTop
                        Dim s As String = x.ToString
                        Dim blend As Boolean = False

                        If t.Substring(0, 1) = ">" Then
                            t = "<" & s & t
                            blend = True

                        ElseIf InStr(t, "<R>>") > 0 Then
                            t = t.Replace("<R>>", "<R><" & s & ">")

                        End If
                        ' When the first line was tagged, the editor is redrawn with tags at \fs4
                        ' (2 points) and the text after them at \fs24 (12 points), each "<R>"
                        ' becoming an RTF paragraph break.
                        If blend Then
                            txt = t.Replace("<R>", "\par" & vbCrLf)
                            txt = txt.Replace("<", "\fs4<")
                            txt = txt.Replace(">", "> \fs24")

                            RTF3.Rtf = Header & txt
                            RTF3.Refresh()
                        End If
                    End If


                    If t = "" Or t = vbLf Or t = "<R>" Then

                        ' An empty note removes the marker and all after it; otherwise
                        ' Substring(0, st + 2) keeps the record through "NT;" and the new text
                        ' replaces the old.
                        hdr = hdr.Substring(0, st - 1) & vbCrLf

                    Else
                        hdr = hdr.Substring(0, st + 2) & t & vbCrLf  ' edits current note
                    End If
                End If

                ' A trailing "<R>" before the line end is dropped.
                hdr = hdr.Replace("<R>" & vbCrLf, vbCrLf)

                ' The file is overwritten (append False), with the record in its old place between
                ' n and f.
                Dim newfile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(ndxpath, False)

                newfile.Write(n & hdr & f)
                newfile.Close()
                'after saving reset form
                RTF1.Select(0, 0)
                ' A note longer than 3 characters is shown through ShowNote; a shorter one clears
                ' the editor.
                If RTF3.TextLength > 3 Then
                    ShowNote(RTF3.Text)
                Else
                    Label13.Text = ""
                    RTF3.Visible = False
                    Panel1.Visible = False
                    RTF3.Text = "" ' reset because an empty note was created when clicked
                End If
                Label13.Refresh()

                Highlights()
                txt = RTF1.Text

                ' In KJV mode the id appears in RTF1 ending in "|", not "]", so the search key is
                ' changed to match.
                If KjvMode Then temp = temp.Replace("]", "|")

                st = InStr(txt, temp)

                ' InStr's 1-based result is used as the caret index; in SopMode the caret moves
                ' back to the four-space run before it. The editor, bar and save button are then
                ' hidden.
                RTF1.SelectionStart = st
                If SopMode Then

                    RTF1.SelectionStart = InStrRev(txt, "    ", RTF1.SelectionStart)
                End If

                RTF1.ScrollToCaret()
                RTF1.Visible = True
                RTF3.Visible = False
                Panel1.Visible = False
                Button76.Visible = False
                DoLayout()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Toggles on the button's label: "Return" leaves the web view and restores the KJV buttons;
    ''' otherwise it shows or hides the setup box GroupBox4, filled with the index folder and RTF1's
    ''' font size, and calls LoadCombo.
    ''' </summary>
    Private Sub Button166_Click(sender As Object, e As EventArgs) Handles Button166.Click

        If Button166.Text = "Return" Then

            Button166.Text = "Setup"
            Button166.Refresh()
            Web.Visible = False
            Web.ScrollBarsEnabled = False
            If KjvMode Then
                Button168.Visible = True
                Button173.Visible = True
            End If
            Button167.Visible = True

        Else
            If GroupBox4.Visible Then
                GroupBox4.Visible = False
                Button167.Visible = True
            Else

                GroupBox4.Height = 180
                ComboBox1.Text = indexPath
                GroupBox4.Visible = True
                GroupBox4.BringToFront()
                TextBox3.Text = RTF1.Font.Size.ToString
                TextBox3.Focus()
                Button167.Visible = False
                LoadCombo()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter applies the typed size to the main text (SetRtfFont mode 1); Escape closes the setup
    ''' box. SuppressKeyPress keeps the key out of the text box.
    ''' </summary>
    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            SetRtfFont(TextBox3.Text, 1)
            e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.Escape Then
            GroupBox4.Visible = False
            Button167.Visible = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox3_KeyDown, but mode 2 sizes the lists and the note and Strong's panels.
    ''' </summary>
    Private Sub TextBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            SetRtfFont(TextBox4.Text, 2)
            e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.Escape Then
            GroupBox4.Visible = False
            Button167.Visible = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Applies a typed size: rt 1 sets RTF1 to Georgia or Arial by serifs and rebuilds Header, and
    ''' any other rt resizes LV2, RTF3 and RTF6 in their own fonts. Either way the setup box closes,
    ''' and in Strongs mode RTF1 is re-rendered.
    ''' </summary>
    Private Sub SetRtfFont(ByVal sz As String, ByVal rt As Integer)

        Dim x As Integer
        ' Non-numeric input changes nothing. The size is then held between 10 and 20.
        If Not Integer.TryParse(sz, x) Then Exit Sub
        If x < 10 Then x = 10
        If rt = 1 Then
            If x > 20 Then x = 20
            If serifs Then
                Dim myFont As Font
                myFont = New Font("Georgia", x)
                RTF1.Font = myFont
            Else
                Dim myFont As Font
                myFont = New Font("Arial", x)
                RTF1.Font = myFont
            End If

            RTF1.Refresh()

            ' Header is the RTF prefix used when text is re-rendered: one font from RTF1, a colour
            ' table of green, blue, orange and red, and \fs in half-points, so size 14 gives
            ' \fs28.
            Header = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 " & RTF1.Font.FontFamily.Name & ";}}" & vbCrLf & "{\colortbl ;\red0\green128\blue0;\red0\green0\blue255;\red255\green165\blue0;\red255\green0\blue0;}" & vbCrLf & "\viewkind4\uc1\pard\lang1033\f0\fs" & (x * 2).ToString & " "

        Else
            If x > 20 Then x = 20
            LV2.Font = New Font(LV2.Font.Name, x, FontStyle.Regular)
            LV2.Refresh()
            RTF3.Font = New Font(RTF3.Font.Name, x, FontStyle.Regular)
            RTF3.Refresh()
            RTF6.Font = New Font(RTF6.Font.Name, x, FontStyle.Regular)
            RTF6.Refresh()
        End If
        ' Parenthesised Strong's numbers are shrunk to \fs12 (6 points) and the text after them
        ' set to \fs28 (14 points), fixed values not tied to the chosen size; line feeds and "<R>"
        ' become paragraph breaks.
        If Strongs Then
            Dim t As String
            t = RTF1.Text
            t = t.Replace("(", "\fs12(")
            t = t.Replace(")", ")\fs28")
            t = t.Replace(vbLf, "\par" & vbCrLf)
            t = t.Replace("<R>", "\par" & vbCrLf)

            RTF1.Rtf = Header & "   " & t
            RTF1.Refresh()
        End If
        GroupBox4.Visible = False

    End Sub

    ''' <summary>
    ''' rtf3changed is set by each edit and cleared here when focus leaves the editor; ShowStrongs
    ''' also clears it.
    ''' </summary>
    Private Sub RTF3_LostFocus(sender As Object, e As EventArgs) Handles RTF3.LostFocus

        If rtf3changed Then
            rtf3changed = False
        End If
    End Sub
    Private Sub RTF3_TextChanged(sender As Object, e As EventArgs) Handles RTF3.TextChanged
        rtf3changed = True
    End Sub

    ''' <summary>
    ''' Escape closes the file list and web view and stops playback, Ctrl+S saves, Right and Left
    ''' step through images, and letter keys turn typed codes into red uppercase tokens.
    ''' </summary>
    Private Sub RTF3_KeyUp(sender As Object, e As KeyEventArgs) Handles RTF3.KeyUp

        Dim s, t As String
        Dim symbolloc As Integer = RTF3.SelectionStart

        If e.KeyCode = Keys.Escape Then
            LV3.Visible = False
            Web.Visible = False
            DoLayout()
            StopPlayer()
        End If

        If e.KeyCode = Keys.S Then
            If e.Modifiers = Keys.Control Then

                SaveNote()
                Button76.Visible = True

                e.SuppressKeyPress = True

            End If
        End If
        If e.KeyCode = Keys.Right Then
            If imglist <> "" Then
                ' Images are named imglist plus "-" and a number; stepping past imgend passes an
                ' empty name to ShowImg, and Left stops at 1.
                imgcount += 1
                If imgcount > imgend Then
                    t = ""
                Else
                    t = imglist & "-" & imgcount.ToString
                End If
                ShowImg(t, "")
            End If
        End If
        If e.KeyCode = Keys.Left Then
            If imglist <> "" Then
                If imgcount = 1 Then Exit Sub
                imgcount -= 1
                t = imglist & "-" & imgcount.ToString
                ShowImg(t, "")
            End If
        End If
        ' KeyValue 65 to 90 are the letters A to Z. symbolloc is the caret after the key, so the
        ' characters just before it are the code just typed; the > 1 and > 2 checks keep Substring
        ' from starting below 0.
        If e.KeyValue > 64 And e.KeyValue < 91 Then

            Button76.Text = "SAVE"

            If symbolloc > 1 Then

                ' Typing "cf" in any case rewrites it as red "CF" with the caret behind it. "pm"
                ' does the same and lists the audio files, then goes on to the "img" check.
                If RTF3.Text.Substring(symbolloc - 2, 2).ToLower = "cf" Then
                    Dim rt3 As String = RTF3.Text
                    Dim part1 As String = rt3.Substring(0, RTF3.SelectionStart - 2)
                    Dim part2 As String = rt3.Substring(RTF3.SelectionStart)
                    rt3 = part1 & "CF" & part2
                    RTF3.Text = rt3
                    RTF3.Select(symbolloc - 2, 2)
                    RTF3.SelectionColor = Color.Red
                    RTF3.Select(symbolloc, 0)
                    Exit Sub
                End If
                If RTF3.Text.Substring(symbolloc - 2, 2).ToLower = "pm" Then
                    Dim rt3 As String = RTF3.Text
                    Dim part1 As String = rt3.Substring(0, RTF3.SelectionStart - 2)
                    Dim part2 As String = rt3.Substring(RTF3.SelectionStart)
                    rt3 = part1 & "PM" & part2
                    RTF3.Text = rt3
                    RTF3.Select(symbolloc - 2, 2)
                    RTF3.SelectionColor = Color.Red
                    RTF3.Select(symbolloc, 0)
                    ShowAudioFiles()
                End If

            End If

            If symbolloc > 2 Then

                ' Typing "img" becomes a red "IMG" and opens the image file list.
                If RTF3.Text.Substring(symbolloc - 3, 3).ToLower = "img" Then

                    Dim rt3 As String = RTF3.Text
                    Dim part1 As String = rt3.Substring(0, RTF3.SelectionStart - 3)
                    Dim part2 As String = rt3.Substring(RTF3.SelectionStart)
                    rt3 = part1 & "IMG" & part2
                    RTF3.Text = rt3
                    RTF3.Select(symbolloc - 3, 3)
                    RTF3.SelectionColor = Color.Red
                    RTF3.Select(symbolloc, 0)
                    ShowImageFiles()
                    Exit Sub

                End If
            End If

        End If

        If e.KeyCode = Keys.Space Or e.KeyCode = Keys.Enter Then

            ' Recolouring the character before the caret black after a space or Enter stops a
            ' token's red from carrying on into the next typed text.
            RTF3.Select(RTF3.SelectionStart - 1, 1)
            RTF3.SelectionColor = Color.Black
            RTF3.Select(symbolloc, 0)

        End If

    End Sub
    ''' <summary>
    ''' Covers RTF1 with LV3, lists the file names in the image folder and shows PictureBox2. The
    ''' path ends in "/", so InStrRev finds that slash, and its 1-based position is the 0-based
    ''' start of the file name.
    ''' </summary>
    Public Sub ShowImageFiles()

        LV3.Left = 0
        LV3.Top = RTF1.Top
        LV3.Width = RTF1.Width
        LV3.Height = RTF1.Height
        LV3.Clear()
        LV3.HeaderStyle = ColumnHeaderStyle.Clickable
        LV3.Columns.Add("Image Files", 200)

        LV3.View = View.Details
        LV3.Refresh()
        LV3.Visible = True

        Dim i As Integer
        Dim x() As String
        Dim y As String
        Dim s As String
        x = IO.Directory.GetFiles(Application.StartupPath & "/image/")
        For Each s In x
            y = s.ToString
            i = InStrRev(y, "/")
            y = y.Substring(i)
            LV3.Items.Add(New ListViewItem(y))
        Next
        Label5.Text = LV3.Items.Count & " Image Files"
        LV3.Visible = True
        PictureBox2.Visible = True

    End Sub
    ''' <summary>
    ''' Same as ShowImageFiles for the media folder, without the picture box.
    ''' </summary>
    Public Sub ShowAudioFiles()

        LV3.Left = 0
        LV3.Top = RTF1.Top
        LV3.Width = RTF1.Width
        LV3.Height = RTF1.Height
        LV3.Clear()
        LV3.HeaderStyle = ColumnHeaderStyle.Clickable
        LV3.Columns.Add("Audio Files", 200)

        LV3.View = View.Details
        LV3.Refresh()
        LV3.Visible = True

        Dim i As Integer
        Dim x() As String
        Dim y As String
        Dim s As String


        x = IO.Directory.GetFiles(Application.StartupPath & "/media/")

        For Each s In x
            y = s.ToString
            i = InStrRev(y, "/")
            y = y.Substring(i)
            LV3.Items.Add(New ListViewItem(y))
        Next
        Label5.Text = LV3.Items.Count & " Audio Files"
        LV3.Visible = True
    End Sub

    Private Sub RTF1_GotFocus(sender As Object, e As EventArgs) Handles RTF1.GotFocus

        If GroupBox4.Visible Then GroupBox4.Visible = False

    End Sub

    ''' <summary>
    ''' Works only in KjvMode and switches between plain KJV text and the interlinear view, using
    ''' Button168's colour as the state. With the web view up it goes back to RTF1. Otherwise
    ''' BlanchedAlmond turns Linear on, turns the button Gold and calls Interlinear when RTF1 holds
    ''' more than 4 characters; any other colour turns Linear off.
    ''' </summary>
    Private Sub Button168_Click(sender As Object, e As EventArgs) Handles Button168.Click

        If KjvMode Then

            LV1.Clear()
            LV1.Visible = False
            StrongNum = False

            Button77.BackColor = Color.White

            If Web.Visible Then
                Button167.Visible = True
                Button168.BackColor = Color.BlanchedAlmond
                Button170.Visible = False
                Button77.Visible = False
                Web.Visible = False
                Linear = False
                Strongs = False
                Label1.Text = "King James Version of the Bible"
                Label1.Refresh()
                Label13.Visible = True
                Button2.Visible = True
                RTF6.Clear()
                RTF6.Visible = False
                RTF1.Visible = True
                DoLayout()
                RTF1.Focus()
                Exit Sub
            End If

            If Button168.BackColor = Color.BlanchedAlmond Then ' linear interlinear setup
                Button168.BackColor = Color.Gold
                Button173.BackColor = Color.BlanchedAlmond
                Strongs = False
                Linear = True
                If KjvMode And RTF1.TextLength > 4 Then

                    Interlinear(biblebook)
                    Button2.Visible = False
                End If

            Else
                Button168.BackColor = Color.BlanchedAlmond
                Button170.Visible = False
                Button77.Visible = False
                Linear = False
            End If
        End If
    End Sub
    '----------------------------------------------------------------------------------------------

    Private Sub Web_ProgressChanged(sender As Object, e As WebBrowserProgressChangedEventArgs) Handles Web.ProgressChanged

        ' When the browser is idle and progress reads 0, a click handler is hooked onto the page
        ' body so page clicks reach ShowMessage; if that throws, the exception is ignored and no
        ' handler is attached.
        If Not Web.IsBusy AndAlso e.CurrentProgress = 0 Then
            Try
                Web.Document.Body.AttachEventHandler("onclick", AddressOf ShowMessage)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads what the clicked page wrote into its elements. In grammar mode, "ab" holding PLAY
    ''' calls Play with "alphabetas". Otherwise "sn" holds a Strong's number ("." meaning none),
    ''' which is shown in RTF6 below a shortened web view.
    ''' </summary>
    Private Sub ShowMessage(sender As Object, e As EventArgs)

        Dim t As String
        If Linear Then
            If grammar Then
                t = Web.Document.GetElementById("ab").InnerText
                If t = "PLAY" Then
                    Play("alphabetas")
                End If
            Else
                t = Web.Document.GetElementById("sn").InnerText
                If t <> "." Then
                    ShowStrongs(t)
                    Web.Height = ClientRectangle.Height - 227
                    LV2.Visible = False
                    LV1.Visible = False
                    LV1.Clear()
                    RTF3.Visible = False
                    Panel1.Visible = False
                    RTF6.Visible = True
                    DoLayout()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows one or more Strong's entries in RTF6. Listed New Testament books use StrongG.oat and a
    ''' G prefix, and others use StrongH.oat and H. m may hold several numbers joined by "-", each
    ''' found in its own pass of the file; e.g. "3588.1-2316" in Romans looks up G3588 and G2316.
    ''' Each entry is followed by a grey letter table.
    ''' </summary>
    Private Sub ShowStrongs(ByVal m)

        Dim x, entry, temp, note As String

        If InStr("Mat Mar Luk Joh Act Rom 1Co 2Co Gal Eph Php Col 1Th 2Th 1Ti 2Ti Tit Phm Heb Jam 1Pe 2Pe 1Jn 2Jn 3Jn Jud Rev", biblebook) > 0 Then
            x = "Grk"
            temp = "StrongG.oat"
        Else
            x = "Heb"
            temp = "StrongH.oat"
        End If

        RTF6.Visible = True
        RTF6.ForeColor = Color.Black
        RTF6.Clear()

        Dim st, en As Integer
        st = 0
        For Each g As String In m.Split(New Char() {"-"c})
            If g <> "" Then
                If x = "Grk" Then
                    m = "G" & g
                Else
                    m = "H" & g
                End If

                If InStr(m, ".") > 0 Then m = m.Substring(0, InStr(m, ".") - 1)


                Dim sr As New System.IO.StreamReader(Application.StartupPath & "\" & temp)
                ' The first line containing the key anywhere is taken; the lines after it that
                ' start with a space are its continuation and are appended, and only the first
                ' line turns red. StrongEntry keeps the last entry line found.
                Do While Not sr.EndOfStream
                    entry = sr.ReadLine

                    If InStr(entry.Substring(0, entry.Length), m) > 0 Then

                        st = RTF6.TextLength
                        RTF6.AppendText(entry & vbCrLf)

                        StrongEntry = entry

                        en = entry.Length

                        entry = sr.ReadLine
                        Do While entry IsNot Nothing AndAlso entry.Length > 0 AndAlso entry.Substring(0, 1) = " "
                            RTF6.AppendText(entry)
                            entry = sr.ReadLine
                        Loop
                        RTF6.Select(st, en)
                        RTF6.SelectionColor = Color.Red
                        RTF6.Select(0, 0)
                        rtf3changed = False

                        Exit Do

                    End If
                Loop
                sr.Close()

                RTF6.AppendText(vbCrLf & vbCrLf)

                ' st marks where the letter table starts so that just this text turns grey.
                st = RTF6.TextLength

                note = ""
                If x = "Heb" Then
                    note = note & "Alef א, Bet ב, Gimel ג, Dalet ד, Heh ה, Vav ו, Zayin ז" & vbCrLf
                    note = note & "Chet ח, Tet ט, Yod י, Kaf ךכ, Lamed ל" & vbCrLf
                    note = note & "Mem םמ, Nun ןנ, Samech ס, Ayin ע, Pay ףפ" & vbCrLf
                    note = note & "Tsade ץצ, Qof ק, Resh ר, Shin ש, Tav ת" & vbCrLf
                End If
                If x = "Grk" Then
                    note = note & "alpha Αα, beta Ββ, gamma Γγ, delta Δδ, epsilon Εε" & vbCrLf
                    note = note & "zeta Ζζ, eta Ηη, theta Θθ, iota Ιι, kappa Κκ, Lamda Λλ" & vbCrLf
                    note = note & "mu Μμ, nu Νν, xi Ξξ, omicron Οο, pi Ππ, rho Ρρ, sigma Σσ/ς, tau Ττ, upsilon Υυ" & vbCrLf
                    note = note & "phi Φφ, chi Χχ, psi Ψψ, omega Ωω" & vbCrLf
                End If

                RTF6.AppendText(note)

                RTF6.Select(st, note.Length)

                RTF6.SelectionColor = Color.Gray
            End If

        Next
        RTF6.Select(0, 0)

    End Sub

End Class
