' Handles clicks in the notes, bookmark and history text boxes and turns the clicked text into
' navigation: image display, cross-reference pop-ups, audio playback, or jumps in the main reader
' RTF1 through FindRef, FindBM and the Load routines. Module1 flags (KjvMode, SopMode and the
' other text modes, BMS, AddHist, hs) are shared across these handlers, so each one sets them
' before calling into the loaders and restores them afterwards. Button167 and Button9 each switch
' one side panel on and hide the other, and both finish by calling DoLayout. Button8 either
' deletes the history entry that RTHistory_click has just selected, or clears a highlight in RTF1.
Option Explicit On
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Timers
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the clicked token and acts on it. In Linear mode a line such as "&lt;350&gt;..."
    ''' scrolls the web view. In other modes the word under the caret is cut out of the text and
    ''' dispatched on its prefix IMG, CF or PM. Any exception in the dispatch ends the handler
    ''' silently.
    ''' </summary>
    Private Sub RTF3_Click(sender As Object, e As EventArgs) Handles RTF3.Click
        Dim str, command As String
        Dim parid As String = ""
        Dim s As String
        Dim p, pe As Integer
        Dim s1 As Integer = 0
        Dim s2 As Integer = 0
        p = RTF3.SelectionStart
        If RTF3.Text = "" Then Exit Sub
        If RTF3.Text.Substring(0, 1) = vbLf Then Exit Sub
        If Module1.Linear Then
            pe = p
            If pe < RTF3.TextLength Then
                str = RTF3.Lines(RTF3.GetLineFromCharIndex(p))
                If str = "" Then Exit Sub
                If str.Substring(0, 1) <> "<" Then Exit Sub
                pe = InStr(str, ">")
                ' pe is the 1-based position of ">", so Substring(1, pe - 2) takes what lies
                ' between the brackets. For "<350>abc", pe = 5 and the slice is "350". That string
                ' is assigned to ScrollTop through VB's implicit conversion.
                str = str.Substring(1, pe - 2)
                Web.Document.GetElementById("scr").ScrollTop = str
            End If
        Else
            str = RTF3.Text
            ' A caret at the very start of the text, or on or after its last character, is
            ' ignored.
            If p <= 0 Then Exit Sub
            If p >= RTF3.Text.Length - 1 Then Exit Sub
            s = RTF3.Text.Substring(p, 1)
            If s = " " Then Exit Sub
            ' InStrRev searches 1-based positions up to p, which ends at the character just before
            ' the caret. Adding 1 gives the 1-based start of the word. If that character is itself
            ' a space, s1 = p + 1 and the click is ignored.
            s1 = InStrRev(str, " ", p, CompareMethod.Text) + 1
            If s1 = p + 1 Then Exit Sub
            s2 = InStrRev(str, vbLf, p, CompareMethod.Binary)
            ' A line feed nearer than the space becomes the start instead. Its own position is
            ' used, so the line feed falls inside the slice and the Trim call removes it.
            If s2 > s1 Then s1 = s2
            ' Both searches begin at the caret. Subtracting 1 gives the 1-based last character of
            ' the word, and a missing delimiter yields -1. The nearer of space and line feed wins,
            ' and with neither the word runs to the end of the text.
            s2 = InStr(RTF3.SelectionStart + 1, str, " ", CompareMethod.Binary) - 1
            pe = InStr(RTF3.SelectionStart + 1, str, vbLf, CompareMethod.Binary) - 1
            If pe > 0 And (pe < s2 Or s2 < 1) Then s2 = pe
            If s2 < 1 Then s2 = str.Length
            Try
                ' For "see IMGcat Title" with the caret before "G" (p = 6): s1 = 5 and s2 = 10, so
                ' the slice is Substring(4, 6) = "IMGcat". A word shorter than three characters
                ' makes the prefix test below throw, and the Catch then ends the handler.
                parid = str.Substring(s1 - 1, s2 - s1 + 1)
                parid = parid.Trim()
                If parid.Substring(0, 3) = "IMG" Then
                    ' s1 moves to the space after the token, so the title is everything after it
                    ' to the end of the text ("Title" in the example above).
                    s1 = InStr(s1, str, " ", CompareMethod.Binary)
                    command = str.Substring(s1)
                    ShowImg(parid.Substring(3), command)
                    Button166.Text = "Return"
                    Button166.Refresh()
                    Label13.Visible = False
                    RTF3.Focus()
                End If
                '       ** CROSS REFERENCE
                If parid.Substring(0, 2) = "CF" Then
                    ' InStr returns a nonzero position, treated as True, when the fifth character
                    ' of the token is a digit 1 to 9. Such tokens are looked up in the paragraph
                    ' texts. Any other character, including "0", sends the token down the Bible
                    ' verse path.
                    If InStr("123456789", parid.Substring(4, 1)) Then
                        ' Records the mode that was active so it can be put back after the lookup.
                        ' If several flags are set, the last test that matches wins.
                        Dim txt As String = ""
                        If Module1.KjvMode Then txt = "KJV"
                        If Module1.SopMode Then txt = "SOP"
                        If Module1.LTmode Then txt = "LT"
                        If Module1.MSmode Then txt = "MS"
                        If Module1.RHmode Then txt = "RH"
                        If Module1.STmode Then txt = "ST"
                        Module1.KjvMode = False
                        Module1.SopMode = False
                        Module1.LTmode = False
                        Module1.MSmode = False
                        Module1.RHmode = False
                        Module1.STmode = False
                        str = parid.Substring(2)
                        ' str is the reference without "CF", and its first two letters,
                        ' uppercased, pick which text is searched. Any code other than LT, MS, RH
                        ' or ST falls through to SopText.
                        command = parid.Substring(2, 2).ToUpper
                        searching = True
                        Try
                            If command = "LT" Then
                                fpt = InStr(Module1.LTtext, str)
                                LTmode = True
                                parid = GetSopParid(fpt)
                                ' fpt is where the reference was found. The pop-up text runs from
                                ' fpt up to cpt, the shared end position read after GetSopParid
                                ' has run.
                                str = LTtext.Substring(fpt, cpt - fpt)
                            ElseIf command = "MS" Then
                                fpt = InStr(Module1.MStext, str)
                                MSmode = True
                                parid = GetSopParid(fpt)
                                str = MStext.Substring(fpt, cpt - fpt)
                            ElseIf command = "RH" Then
                                fpt = InStr(Module1.RHtext, str)
                                RHmode = True
                                parid = GetSopParid(fpt)
                                str = RHtext.Substring(fpt, cpt - fpt)
                            ElseIf command = "ST" Then
                                fpt = InStr(Module1.STtext, str)
                                STmode = True
                                parid = GetSopParid(fpt)
                                str = STtext.Substring(fpt, cpt - fpt)
                            Else
                                fpt = InStr(Module1.SopText, str)
                                SopMode = True
                                ' Allmode is raised only for the duration of the GetSopParid call.
                                Allmode = True
                                parid = GetSopParid(fpt)
                                Allmode = False
                                str = SopText.Substring(fpt, cpt - fpt)
                            End If
                        Finally
                            ' The saved mode is restored even when the lookup fails.
                            searching = False
                            Module1.KjvMode = False
                            Module1.SopMode = False
                            Module1.LTmode = False
                            Module1.MSmode = False
                            Module1.RHmode = False
                            Module1.STmode = False
                            If txt = "KJV" Then Module1.KjvMode = True
                            If txt = "SOP" Then Module1.SopMode = True
                            If txt = "LT" Then Module1.LTmode = True
                            If txt = "MS" Then Module1.MSmode = True
                            If txt = "RH" Then Module1.RHmode = True
                            If txt = "ST" Then Module1.STmode = True
                        End Try
                    Else
                        str = parid.Substring(2).Trim() + "|"
                        ' For "CFGen1:1" this builds "Gen1:1|" and then "Gen 1:1|", matching a
                        ' verse label. The label is searched in kjvText without regard to case.
                        str = str.Substring(0, 3) + " " + str.Substring(3)
                        fpt = InStr(Module1.kjvText, str, CompareMethod.Text)
                        str = GetKjvParid(fpt, True)
                        ' parid becomes the part before the first "|", and str becomes what
                        ' follows it after one further character is skipped.
                        s1 = InStr(str, "|")
                        parid = str.Substring(0, s1 - 1)
                        str = str.Substring(s1 + 1)
                        ' When RTF1 is hidden, it is shown again and an "Invalid reference"
                        ' message appears before the pop-up.
                        If Not RTF1.Visible Then
                            RTF1.Visible = True
                            s = MsgBox("Invalid reference")
                        End If
                    End If
                    ' "<R>" markers become line feeds. The text is shown with the reference as
                    ' caption, inside a Centered_MessageBox scope tied to this form. Exit Sub
                    ' keeps the PM test from running.
                    str = str.Replace("<R>", vbLf)
                    Using New Centered_MessageBox(Me)
                        Dim result As DialogResult = MessageBox.Show(str, parid, MessageBoxButtons.OK)
                    End Using
                    Exit Sub
                End If
                If parid.Substring(0, 2) = "PM" Then
                    '      ** Play the parID passed in 
                    s1 = InStr(s1, str, "PM") + 1
                    ' s1 is the 1-based position of the "M" in the clicked "PM", which as a 0-based
                    ' index points just past it. s2 is the next space or line feed, or the text end if
                    ' there is neither. For "PM12 x", s1 = 2 and s2 = 5, so the slice is "12 " and
                    ' Trim leaves "12".
                    s2 = InStr(s1, str, " ")
                    Dim lf As Integer = InStr(s1, str, vbLf)
                    If s2 = 0 Or (lf > 0 And lf < s2) Then
                        s2 = lf
                        If s2 = 0 Then
                            s2 = str.Length
                        End If
                    End If
                    parid = str.Substring(s1, s2 - s1).Trim()
                    Play(parid)
                End If
            Catch ex As Exception
                ' The self-assignment has no effect, so failures leave the display unchanged.
                s1 = s1
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Acts on the text from the caret to the end, so the click must land on the first letter of a
    ''' token. Prefixes are tested as written: "Img", "cf" and "PM". A remainder shorter than two
    ''' characters throws, and the Catch swallows the exception.
    ''' </summary>
    Private Sub RTF3_DoubleClick(sender As Object, e As EventArgs) Handles RTF3.DoubleClick
        Dim p, i As Integer
        Dim str As String
        Dim title As String
        i = 0
        p = RTF3.SelectionStart
        RTF3.GetLineFromCharIndex(p)
        Try
            str = RTF3.Text
            str = str.Substring(p)
            If str.Substring(0, 3) = "Img" Then
                ' For "Img12 Ark", p = 6, so the title is "Ark" and the image id is "12 " trimmed
                ' to "12". The id then no longer starts with "cf" or "PM", so the later tests do
                ' not fire.
                p = InStr(str, " ")
                title = str.Substring(p)
                str = str.Substring(3, p - 3)
                str = str.Trim()
                ShowImg(str, title)
                Button166.Text = "Return"
                Button166.Refresh()
                Label13.Visible = False
                RTF3.Focus()
            End If
            '       ** CROSS REFERENCE
            If str.Substring(0, 2) = "cf" Then
                ' Turns "cfGen1:1]" into "Gen 1:1]", the form FindBM splits on its first three
                ' characters.
                str = str.Substring(2, 3) + " " + str.Substring(5).Trim()
                FindBM(str)
                ' The colon-joined statement belongs to the Else branch, so Panel1 is hidden only
                ' when RTF3 holds at most one character.
                If RTF3.TextLength > 1 Then RTF3.Visible = True Else RTF3.Visible = False : Panel1.Visible = False
                DoLayout()
                RTF1.Focus()
            End If
            '       ** PLAY MP3
            If str.Substring(0, 2) = "PM" Then
                p = InStr(str, " ")
                Dim lf As Integer = InStr(str, vbLf)
                If lf > 0 And (lf < p Or p = 0) Then p = lf
                If p = 0 Then
                    str = str.Substring(2)
                Else
                    ' Keeps the characters between "PM" and the first space or line feed. With
                    ' neither, the whole rest of the text is the clip id.
                    str = str.Substring(2, p - 2).Trim()
                End If
                Play(str)
            End If
        Catch ex As Exception
            i = i
        End Try
    End Sub
    ''' <summary>
    ''' Takes a reference such as "Gen 1:1]". A colon marks a Bible verse, which opens the book and
    ''' scrolls to the verse. Anything else is mapped by GetIndex and opened through LoadSop.
    ''' </summary>
    Private Sub FindBM(str As String)
        Dim p As Integer
        Dim bm As String
        p = InStr(str, "]")
        ' p is 1-based, so the cut keeps the "]" itself. With no "]" present, p is 0 and str
        ' becomes empty, which sends the empty string to the GetIndex branch.
        str = str.Substring(0, p)
        If InStr(str, ":") Then
            bm = str.Substring(0, 3)
            GroupBox1.Visible = False
            RTF1.Visible = False
            Strongs = False
            KjvMode = True
            SopMode = False
            ' The three-letter book code is looked up in the space-separated list without regard
            ' to case. An unknown code returns 0, and the method then does nothing further.
            p = InStr(" Gen Exo Lev Num Deu Jos Jdg Rth 1Sa 2Sa 1Ki 2Ki 1Ch 2Ch Ezr Neh Est Job Psa Pro Ecc Sos Isa Jer Lam Eze Dan Hos Joe Amo Oba Mic Nah Hab Zep Hag Zec Mal Mat Mar Luk Joh Act Rom 1Co 2Co Gal Eph Php Col 1Th 2Th 1Tm 2Tm Tit Phm Heb Jam 1Pe 2Pe 1Jn 2Jn 3Jn Jud Rev ZZZ", bm.Substring(0, 3), CompareMethod.Text)
            If p Then
                biblebook = bm
                p = InStr(str, ":")
                ' For "Gen 1:1]", biblechap becomes " 1:1]" and then " 1:1|".
                biblechap = str.Substring(3)
                biblechap = biblechap.Replace("]", "|")
                LoadKjv(biblebook)
                Label1.Visible = True
                bm = RTF1.Text
                ' The search text is the chapter and verse with the "]" dropped and a "|" added: "
                ' 1:1|" for "Gen 1:1]". RTF1.Find selects the match, and ScrollToCaret brings it
                ' into view.
                bm = str.Substring(3, str.Length - 4) + "|"
                RTF1.Find(bm)
                RTF1.ScrollToCaret()
                RTF1.Visible = True
                RTF3.Text = ""
                RTF3.Visible = False
                Panel1.Visible = False
                DoLayout()
                Exit Sub
            End If
        Else
            Dim ndx As String
            ndx = GetIndex(str)
            Module1.KjvMode = False
            SopMode = True
            LoadSop(ndx)
            str = str.Replace(" ", "")
        End If
    End Sub
    ''' <summary>
    ''' Shows an image file from the image folder under the startup path in the web view. A name
    ''' with a bracketed range also records the sequence in Module1.imglist, imgcount and imgend.
    ''' </summary>
    Private Sub ShowImg(str As String, title As String)
        Dim prefix As String
        If InStr(str, "(") Then
            Dim start, suf As Integer
            Dim count As String
            start = InStr(str, "(")
            ' For "ark(3-7)": start = 4 and suf = 6, so imglist = "ark", imgcount = 3, imgend = 7,
            ' and the file name becomes "ark-3".
            Module1.imglist = str.Substring(0, start - 1)
            suf = InStr(str, "-")
            count = str.Substring(start, str.Length - suf - 1)
            Module1.imgcount = Convert.ToInt32(str.Substring(start, str.Length - suf - 1))
            prefix = str.Substring(suf, str.Length - suf - 1)
            Module1.imgend = Convert.ToInt32(str.Substring(suf, str.Length - suf - 1))
            str = Module1.imglist + "-" + count
        End If
        ' The HTML page centres the image at 98% of the view width. Any value prefix held before
        ' this line is replaced.
        prefix = "<center><img src='" + "file:\\\" + Application.StartupPath + "\image\" + str + ".jpg" + "' width='98%'><br></center>"
        Try
            ' Loading into PictureBox1 confirms that the file opens. On failure the sequence state
            ' is cleared, the setup buttons come back, and nothing is shown.
            PictureBox1.Load("file:\\\" + Application.StartupPath + "\image\" + str + ".jpg")
        Catch ex As Exception
            Module1.imglist = ""
            Module1.imgcount = 0
            Web.Visible = False
            Button167.Visible = True
            Button168.Visible = True
            Button173.Visible = True
            Button166.Text = "Setup"
            Button166.Refresh()
            Exit Sub
        End Try
        '     ** Display image in WEB
        Web.Navigate("about:blank") ' <--- AS THIS IS THE FIRST LOAD I USE ABOUT.
        Web.Document.Write(prefix)
        Web.Refresh()
        Web.ScrollBarsEnabled = True
        Web.Left = 0
        Web.Top = 0
        ' The web view is sized to cover the whole client area. The setup buttons and the bookmark
        ' panel are hidden, and BMS is cleared.
        Web.Width = Me.ClientRectangle.Width
        Web.Height = Me.ClientRectangle.Height
        Module1.rtf3changed = False
        Web.Visible = True
        Button167.Visible = False
        Button168.Visible = False
        Button173.Visible = False
        Button166.Text = "Return"
        RTF4.Visible = False
        Button167.BackColor = Color.NavajoWhite
        BMS = False
    End Sub
    ''' <summary>
    ''' Clicking the first line rebuilds the whole bookmark list. A line containing "] " is a
    ''' reference and is opened with FindRef. Any other line, when BMS is set, names a bookmark
    ''' group for LoadBMs.
    ''' </summary>
    Private Sub RTF4_Click(sender As Object, e As EventArgs) Handles RTF4.Click
        Dim parm, p As Integer
        Dim str As String
        If RTF4.Text = "" Then Exit Sub
        p = RTF4.GetLineFromCharIndex(RTF4.SelectionStart)
        If p = 0 Then
            RTF4.Clear()
            RTF4.AppendText("BOOKMARKS" + vbCrLf)
            MakeBMList("")
            Exit Sub
        End If
        str = RTF4.Lines(RTF4.GetLineFromCharIndex(RTF4.SelectionStart))
        '      *  GOT LINE OF SELECTED TEXT)
        If str = "" Then Exit Sub
        p = RTF4.GetFirstCharIndexOfCurrentLine()
        RTF4.Select(p, str.Length)
        RTF4.ScrollToCaret()
        parm = 0
        parm = InStr(str, "] ")
        If parm > 0 Then
            ' Keeps the text through the "]": "Gen 1:1] text" gives "Gen 1:1]". A colon selects
            ' the Bible mode and its absence the other text mode.
            str = str.Substring(0, parm)
            ' AddHist is held False while FindRef runs and set back to True afterwards.
            AddHist = False
            If InStr(str, ":") > 0 Then
                KjvMode = True
                SopMode = False
            Else
                SopMode = True
                KjvMode = False
            End If
            FindRef(str)
            LV2.Text = ""
            LV2.Visible = False
            RTF1.Height = Me.ClientRectangle.Height - 27
            AddHist = True
            GroupBox1.Visible = False
            GroupBox3.Visible = False
        Else
            If Module1.BMS Then LoadBMs(str.Trim())
        End If
    End Sub
    ''' <summary>
    ''' Refills RTF4 with an optional red heading followed by the lines of BMS.oat, skipping any
    ''' "BOOKMARKS" line. If the file cannot be read, BMS is set and the list is built with
    ''' MakeBMList instead.
    ''' </summary>
    Private Sub LoadBMs(str As String)
        RTF4.Clear()
        If str <> "" Then
            RTF4.AppendText(str + vbCrLf)
            RTF4.Select(0, str.Length)
            RTF4.SelectionColor = System.Drawing.Color.Red
        End If
        '    ** LOAD BM FILE
        Try
            Dim sr As New StreamReader(Application.StartupPath + "\" + Module1.indexPath + "\" + "BMS.oat")
            While Not sr.EndOfStream
                Dim line As String = sr.ReadLine()
                If Not (line = "BOOKMARKS") Then
                    RTF4.AppendText(line + vbCrLf)
                End If
            End While
            sr.Close()
        Catch ex As Exception
            Module1.BMS = True
            MakeBMList(str)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the bookmark panel using Module1.BMS as the state. Opening it closes the history
    ''' panel, and the two buttons' colours show which panel is active.
    ''' </summary>
    Private Sub Button167_Click(sender As Object, e As EventArgs) Handles Button167.Click
        '24 Oct 21
        If Module1.BMS = True Then
            Module1.BMS = False
            RTF4.Visible = False
            Button167.BackColor = Color.NavajoWhite
            DoLayout()
            RTF1.Visible = True
            ' While either group box is shown, RTF1 is collapsed to a height of 1 so the box stays
            ' in view.
            If GroupBox1.Visible = True Or GroupBox3.Visible = True Then RTF1.Height = 1
            RTF1.Focus()
        Else
            Module1.BMS = True
            RTHistory.Visible = False
            Button9.BackColor = Color.NavajoWhite
            RTF4.Visible = True
            Button167.BackColor = Color.LightPink
            RTF4.Clear()
            RTF4.AppendText("BOOKMARKS" + vbCrLf)
            RTF3.Text = ""
            '25 Nov 21
            Panel1.Visible = False
            Button76.Visible = False
            LV2.Visible = False
            DoLayout()
            ' Lets pending window messages, such as repaints of the new layout, run before the
            ' list is built.
            Application.DoEvents()
            MakeBMList("")
        End If
    End Sub
    ''' <summary>
    ''' Toggles the history panel. It does nothing in Strongs mode or when History is empty. When hs
    ''' is "DELALL", the current position is first added to History.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim par As String
        Dim pd As Integer
        If Module1.Strongs = True Then Exit Sub
        If Module1.hs = "DELALL" Then
            If KjvMode Then
                par = RtfText
                ' Takes a 12-character window ending at most 12 characters before the caret. It
                ' keeps the text after the window's first line feed, through the first "|". A
                ' window "xx" + LF + "1:3|In th" yields "1:3|", recorded as biblebook + " 1:3|".
                If RTF1.SelectionStart < 12 Then
                    pd = RTF1.SelectionStart
                Else
                    pd = 12
                End If
                par = par.Substring(RTF1.SelectionStart - pd, 12)
                pd = InStr(par, vbLf)
                par = par.Substring(pd)
                pd = InStr(par, "|")
                par = par.Substring(0, pd)
                AddHistory(biblebook + " " + par)
                RTF1.Select(0, 0)
                Module1.hs = ""
            Else
                AddHistory(curpar)
                RTF1.Select(0, 0)
                Module1.hs = ""
            End If
        End If
        If Module1.History.Count = 0 Then Exit Sub
        If RTHistory.Visible Then
            RTHistory.Visible = False
            Button9.BackColor = Color.NavajoWhite
            Button8.Text = "ERASE"
            Button8.BackColor = SystemColors.ControlLight
            Button8.ForeColor = Color.Black
            If GroupBox1.Visible = True Or GroupBox3.Visible = True Then Button8.Visible = False
            ' On closing history, the bookmark panel is shown again only if RTF4 holds more than
            ' three characters; otherwise BMS is turned off.
            If RTF4.TextLength > 3 Then
                RTF4.Visible = True
                Button167.BackColor = Color.LightPink
            Else
                RTF4.Visible = False
                Button167.BackColor = Color.NavajoWhite
                Module1.BMS = False
            End If
            DoLayout()
            RTF1.Visible = True
            If GroupBox1.Visible = True Or GroupBox3.Visible = True Then RTF1.Height = 1
            RTF1.Focus()
            Exit Sub
        End If
        Button9.BackColor = Color.LightPink
        RTF4.Visible = False
        Button167.BackColor = Color.NavajoWhite
        RTF4.Text = ""
        RTF3.Text = ""
        LV3.Visible = False
        Panel1.Visible = False
        Button76.Visible = False
        ShowHistory()
        DoLayout()
    End Sub

    ''' <summary>
    ''' Clicking an entry line opens that reference. Lines starting with three spaces are the date
    ''' headers from ShowHistory and are ignored. Button8 becomes a pink "DELETE" button for the
    ''' selected entry.
    ''' </summary>
    Private Sub RTHistory_click(sender As Object, e As EventArgs) Handles RTHistory.Click
        Dim p, pd As Integer
        Dim str As String
        If RTHistory.Text = "" Then Exit Sub
        RTHistory.GetLineFromCharIndex(RTHistory.SelectionStart)
        str = RTHistory.Lines(RTHistory.GetLineFromCharIndex(RTHistory.SelectionStart))
        '*  GOT LINE OF SELECTED TEXT
        If str = "" Then Exit Sub
        Button8.Text = "ERASE"
        Button8.BackColor = SystemColors.ControlLight
        Button8.ForeColor = Color.Black
        p = RTHistory.GetFirstCharIndexOfCurrentLine()
        RTHistory.Select(p, str.Length)
        RTHistory.ScrollToCaret()
        If str.Substring(0, 3) = "   " Then Exit Sub
        AddHist = False
        If InStr(str, ":") > 0 Then
            KjvMode = True
            SopMode = False
        Else
            SopMode = True
            KjvMode = False
        End If
        RTF1.Visible = False
        DoLayout()
        FindRef(str)
        GroupBox1.Visible = False
        GroupBox3.Visible = False
        RTF3.Text = ""
        AddHist = True
        HITsrch = ""
        TextBox1.Text = ""
        Button8.Text = "DELETE"
        Button8.BackColor = Color.HotPink
        Button8.ForeColor = Color.White
        Button8.Visible = True
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim pos, pd As Integer
        pd = 0
        ' The button acts only while it is HotPink. RTHistory_click sets that colour for "DELETE",
        ' and other code sets it for highlight removal.
        If Button8.BackColor <> Color.HotPink Then Exit Sub
        If Button8.Text = "DELETE" Then
            ' The entry's place in the list counts the entry lines down to it, not the date
            ' headers, which start with spaces.
            pos = RTHistory.Lines.Take(RTHistory.GetLineFromCharIndex(RTHistory.SelectionStart) + 1).Count(Function(l) Not l.StartsWith(" "))
            ' ShowHistory lists entries newest first, so the k-th entry from the top is index
            ' Count - k. With five entries and the third one clicked, pos is 2. This holds when
            ' HistNdx equals Count.
            pos = History.Count - pos
            Dim curitem As String = History.Item(pos)
            History.Remove(curitem)
            ' HistNdx is reset to the new count so the refreshed list shows every remaining entry.
            Module1.HistNdx = History.Count
            ShowHistory()
            Button8.BackColor = SystemColors.ControlLight
            Button8.ForeColor = Color.Black
            If GroupBox1.Visible = True Or GroupBox3.Visible = True Then Button8.Visible = False
            Exit Sub
        End If
        pos = RTF1.SelectionStart
        If Module1.HiEdit Then
            ' In highlight-edit mode the pending change is tagged "DELSEG" unless a delete-all is
            ' already pending, then saved.
            If Module1.hs <> "DELALL" Then Module1.hs = "DELSEG" + Module1.hs
            Module1.SaveHighlight()
        Else
            If KjvMode Then
                curpar = GetKjvParid(pos, False)
            Else
                curpar = GetSopParid(pos)
            End If
            ' Without highlight editing, the paragraph at the caret is deleted from the index. Its
            ' range from fpt is then reset to a white background, stopping curpar.Length + 2
            ' characters short of cpt.
            Module1.UpdateIndex("D")
            RTF1.SelectionStart = fpt
            RTF1.SelectionLength = cpt - fpt - curpar.Length - 2
            RTF1.SelectionBackColor = Color.White
        End If
        Module1.Highlights()
        Button8.BackColor = SystemColors.ControlLight
        RTF1.Select(pos, 0)
        RTF1.Focus()
    End Sub
    ''' <summary>
    ''' Rebuilds RTHistory from History, from index HistNdx - 1 down to 0. Each entry's first six
    ''' characters encode its date, and a header is written whenever that prefix changes. An entry
    ''' "ABCDEF..." gets the header "      CD,EF 20AB", and the entry line shows only the text after
    ''' the prefix.
    ''' </summary>
    Public Sub ShowHistory()
        Dim [cdate], str As String
        Dim ndx As Integer
        RTHistory.Clear()
        RTHistory.Visible = True
        [cdate] = ""
        For ndx = Module1.HistNdx - 1 To 0 Step -1
            str = History.Item(ndx)
            If str IsNot "" Then
                If str.Substring(0, 6) <> [cdate] Then
                    '*  Need to add date line before first history item
                    '*  That has a different date than the preceding item
                    RTHistory.AppendText("      " + str.Substring(2, 2) + "," + str.Substring(4, 2) + " 20" + str.Substring(0, 2) + vbCrLf)
                    [cdate] = str.Substring(0, 6)
                End If
                ' Entry lines never start with a space, which is how the click and delete handlers
                ' tell them apart from headers.
                RTHistory.AppendText(str.Substring(6) + vbCrLf)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Calls AddBM once for each text code in the fixed order below, passing the same str to every
    ''' call.
    ''' </summary>
    Private Sub MakeBMList(str As String)
        ' CountAll is shared form state, and it is zeroed here so each rebuild starts its count
        ' afresh.
        CountAll = 0
        AddBM("KJ", str)
        AddBM("KJSS", str)
        AddBM("AA", str)
        AddBM("CO", str)
        AddBM("DA", str)
        AddBM("ED", str)
        AddBM("EV", str)
        AddBM("EW", str)
        AddBM("GC", str)
        AddBM("HS", str)
        AddBM("LP", str)
        AddBM("LS", str)
        AddBM("MB", str)
        AddBM("MH", str)
        AddBM("PP", str)
        AddBM("PK", str)
        AddBM("SC", str)
        AddBM("SG", str)
        AddBM("SJ", str)

        AddBM("1T", str)
        AddBM("2T", str)
        AddBM("3T", str)
        AddBM("4T", str)
        AddBM("5T", str)
        AddBM("6T", str)
        AddBM("7T", str)
        AddBM("8T", str)
        AddBM("9T", str)
        AddBM("WF", str)

        AddBM("AD", str)
        AddBM("AV", str)
        AddBM("AC", str)
        AddBM("AG", str)
        AddBM("AY", str)
        AddBM("BA", str)
        AddBM("BE", str)
        AddBM("BS", str)
        AddBM("BT", str)
        AddBM("BU", str)
        AddBM("CA", str)
        AddBM("CE", str)
        AddBM("CG", str)
        AddBM("CN", str)
        AddBM("CR", str)
        AddBM("CU", str)
        AddBM("DS", str)
        AddBM("EC", str)
        AddBM("FP", str)
        AddBM("GA", str)
        AddBM("GB", str)
        AddBM("GD", str)
        AddBM("GH", str)
        AddBM("GM", str)
        AddBM("GT", str)
        AddBM("GS", str)
        AddBM("HR", str)
        AddBM("HM", str)
        AddBM("IR", str)
        AddBM("LU", str)
        AddBM("ME", str)
        AddBM("MM", str)
        AddBM("MG", str)
        AddBM("MN", str)
        AddBM("MW", str)
        AddBM("MR", str)
        AddBM("NR", str)
        AddBM("NS", str)
        AddBM("NY", str)
        AddBM("NP", str)
        AddBM("NI", str)
        AddBM("NU", str)
        AddBM("OL", str)
        AddBM("OW", str)
        AddBM("PH", str)
        AddBM("PU", str)
        AddBM("PR", str)
        AddBM("RP", str)
        AddBM("PT", str)
        AddBM("RH", str)
        AddBM("SA", str)
        AddBM("SF", str)
        AddBM("SS", str)
        AddBM("ST", str)
        AddBM("SW", str)
        AddBM("AM", str)
        AddBM("TI", str)
        AddBM("TM", str)
        AddBM("VI", str)
        AddBM("WB", str)
        AddBM("WI", str)
        AddBM("WM", str)
        AddBM("WR", str)
        AddBM("YI", str)

    End Sub
End Class
