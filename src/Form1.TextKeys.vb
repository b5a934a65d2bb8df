' Turns keystrokes in the rich-text box RTF1 into navigation and lookup commands instead of edits.
' Home converts KJQuick.oat into KJQuick.txt. PageUp and PageDown page through one of four large
' texts by bracketed markers. Arrow and Delete keys drive highlight editing. Digits and letters
' build a code in TextBox1, and Return or the ky flag runs the lookup. Paging state is shared
' between calls through the offsets lmf and lmt, the markers curpar and prevpar, and the caret
' position lastdn.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The key is tested by a chain of separate If blocks, so one press can pass through several of
    ''' them. The digit and letter blocks set ky so that the Return block further down runs in the
    ''' same call, and most branches set SuppressKeyPress so RTF1 does not also edit or scroll.
    ''' </summary>
    Private Sub RTF1_KeyDown(sender As Object, e As KeyEventArgs) Handles RTF1.KeyDown
        Dim para As String = ""
        Dim startpara As String = ""
        Dim newp As Integer
        Dim pp As Integer
        Dim startp As Integer
        Dim ky As Boolean = False
        If e.KeyCode = Keys.Home Then
            Try
                ' FileLen raises an exception when the file is absent, so the conversion below
                ' runs only when BibleVB.exe sits in the startup folder.
                FileLen(Application.StartupPath & "\BibleVB.exe")
            Catch
                Exit Sub
            End Try
            Dim sr As New StreamReader(Application.StartupPath & "\KJQuick.oat")
            Label13.Visible = True
            Dim ln As String = sr.ReadLine
            Dim ref As String
            Dim rf As String
            Dim verse As String
            While ln IsNot Nothing
                ' A "ZZ" line holds no "|", so the ElseIf below skips it to keep it from being
                ' written twice.
                If ln = "ZZ" Then
                    startpara = startpara & ln & Chr(13)
                End If
                ' An empty line ends the read, so any lines after the first blank one are not
                ' copied.
                If ln = "" Then Exit While
                ' InStr is 1-based, so pp counts the pipe itself. For "AB|xCD", pp is 3, rf is
                ' "AB|", verse starts one character past the one after the pipe and is "CD", and
                ' ref becomes "CD |AB".
                pp = InStr(ln, "|")
                If pp > 0 Then
                    rf = ln.Substring(0, pp)
                    verse = ln.Substring(pp + 1)
                    ref = verse & " |" & rf.Substring(0, Len(rf) - 1)
                    startpara = startpara & ref & Chr(13)
                ElseIf ln <> "ZZ" Then
                    startpara = startpara & ln & Chr(13)
                End If
                ln = sr.ReadLine
            End While
            sr.Close()
            Dim sw As StreamWriter
            ' The False argument overwrites any earlier KJQuick.txt instead of appending to it.
            ' Lines are separated by Chr(13) alone.
            sw = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\KJQuick.txt", False)
            sw.WriteLine(startpara)
            sw.Close()
            MsgBox("done")
        ElseIf e.KeyCode = Keys.Delete Then  ' kill it
            ' hs is tagged DELSEG unless it already reads DELALL. The key is suppressed so the
            ' text in RTF1 itself is left untouched.
            If HiEdit Then
                If hs = "DELALL" Then
                Else
                    hs = "DELSEG" & hs
                End If
                SaveHighlight()
                e.SuppressKeyPress = True
            End If
        ElseIf e.KeyCode = Keys.Right Then  ' shift cursor to right 
            If HiEdit Then
                RTF1.SelectionStart += 1
                e.SuppressKeyPress = True
            End If
        ElseIf e.KeyCode = Keys.Left Then
            If HiEdit Then
                ' The guard matters because a negative SelectionStart raises an exception in the
                ' text box.
                If RTF1.SelectionStart > 0 Then RTF1.SelectionStart -= 1
                e.SuppressKeyPress = True
            End If
        ElseIf e.KeyCode = Keys.PageUp Then  'previous paragraph
            Button8.BackColor = SystemColors.ControlLight
            If LTmode Or MSmode Or pt = "RH" Or pt = "ST" Then
                ' The first PageUp from a new caret position only records it and lets the box
                ' scroll normally. A block is loaded only when the caret is at 0 or has not moved
                ' since the last press.
                newp = RTF1.SelectionStart
                If newp <> lastdn And newp > 0 Then
                    lastdn = newp
                    Exit Sub
                End If
                ' lmf near zero means the start of the source text is already shown, so only the
                ' collection title is restored in Label1.
                If lmf < 20 Then
                    If RHmode = True Then
                        Label1.Text = "Review && Herald  1851-1915,39,56-59"
                    End If
                    If STmode = True Then
                        Label1.Text = "Signs of the Times"
                    End If
                    If LTmode = True Then
                        Label1.Text = "Letters 1847 to 1915"
                    End If
                    If MSmode = True Then
                        Label1.Text = "Manuscripts 1847 to 1915"
                    End If
                    Me.Refresh()
                    Exit Sub
                Else
                    ' The block ends at the first "]" after the last occurrence of the previous
                    ' marker before lmf. lmt is the 1-based position of that "]", so Substring(0,
                    ' lmt) keeps the bracket.
                    curpar = prevpar
                    If LTmode Then
                        lmt = InStrRev(LTtext, curpar, lmf)
                        lmt = InStr(lmt, LTtext, "]")
                    End If
                    If MSmode Then
                        lmt = InStrRev(MStext, curpar, lmf)
                        lmt = InStr(lmt, MStext, "]")
                    End If
                    If RHmode Then
                        lmt = InStrRev(RHtext, curpar, lmf)
                        lmt = InStr(lmt, RHtext, "]")
                    End If
                    If STmode Then
                        lmt = InStrRev(STtext, curpar, lmf)
                        lmt = InStr(lmt, STtext, "]")
                    End If
                    ' Below this offset the whole text from the start is taken. Otherwise the
                    ' window begins at the first collection marker found at or after 2,000,000
                    ' characters before lmt.
                    If lmt < 2200000 Then
                        If LTmode Then para = LTtext.Substring(0, lmt)
                        If MSmode Then para = MStext.Substring(0, lmt)
                        If pt = "RH" Then para = RHtext.Substring(0, lmt)
                        If pt = "ST" Then para = STtext.Substring(0, lmt)
                    Else
                        If LTmode Then
                            ' startp is the 1-based position of "[", so curpar runs from the
                            ' character after "[" through "]". para then starts just past that "]"
                            ' and ends at lmt.
                            startp = InStr(lmt - 2000000, LTtext, "[Lt")
                            newp = InStr(startp, LTtext, "]")
                            curpar = LTtext.Substring(startp, newp - startp)
                            startp = newp
                            para = LTtext.Substring(startp, lmt - startp)
                        End If
                        If MSmode Then
                            startp = InStr(lmt - 2000000, MStext, "[Ms")
                            newp = InStr(startp, MStext, "]")
                            curpar = MStext.Substring(startp, newp - startp)
                            startp = newp
                            para = MStext.Substring(startp, lmt - startp)
                        End If
                        If RHmode Then
                            startp = InStr(lmt - 2000000, RHtext, "[RH")
                            newp = InStr(startp, RHtext, "]")
                            curpar = RHtext.Substring(startp, newp - startp)
                            startp = newp
                            para = RHtext.Substring(startp, lmt - startp)
                        End If
                        If STmode Then
                            startp = InStr(lmt - 2000000, STtext, "[ST")
                            newp = InStr(startp, STtext, "]")
                            curpar = STtext.Substring(startp, newp - startp)
                            startp = newp
                            para = STtext.Substring(startp, lmt - startp)
                        End If
                    End If
                    ' lmf moves back by the length just shown, keeping it at the start offset of
                    ' the displayed block for the next PageUp.
                    lmf = lmf - para.Length
                    ' The marker before this block is the one the next PageUp looks for.
                    prevpar = curpar
                    Label1.Text = curpar
                    Label1.Refresh()
                    ' Text with bare CRs has each CR turned into an RTF paragraph break plus a
                    ' four-space indent. Otherwise each CRLF pair is converted. "<R>" becomes a
                    ' break with no indent.
                    If InStr(para, Chr(13) & Chr(10)) = 0 Then
                        para = para.Replace(Chr(13), "\par" & Chr(13) & Chr(10) & "    ")
                    Else
                        para = para.Replace(Chr(13) & Chr(10), "\par" & Chr(13) & Chr(10) & "    ")
                    End If
                    para = para.Replace("<R>", "\par" & Chr(13) & Chr(10))
                    RTF1.Rtf = Header & "    " & para
                    RtfText = RTF1.Text
                    Highlights()
                    ' The caret goes to the end so that a further PageUp continues backward from
                    ' the bottom of the earlier block.
                    RTF1.SelectionStart = RTF1.TextLength
                    Label13.Text = ""
                    Label13.Refresh()
                    e.SuppressKeyPress = True
                End If
            Else
                ' Outside the paging modes, PageUp closes RTF3 and Panel1 and lays out the form
                ' again.
                RTF3.Text = ""
                RTF3.Visible = False
                Panel1.Visible = False
                DoLayout()
            End If
        End If
        If e.KeyCode = Keys.PageDown Then  'next paragraph
            Button8.BackColor = SystemColors.ControlLight
            If LTmode Or MSmode Or RHmode Or STmode Then
                ' As with PageUp, a moved caret that is short of the end only records lastdn, and
                ' the next press at the same spot loads the block.
                newp = RTF1.SelectionStart
                If newp <> lastdn And newp < RTF1.TextLength Then
                    lastdn = newp
                    Exit Sub
                End If
                para = RTF1.Text
                ' InStrRev is 1-based, so Substring(k) gives the last marker's text without its
                ' "[". That marker is searched for after lmf to find where the next block begins.
                Dim k = InStrRev(para, "[")
                curpar = para.Substring(k)
                If LTmode Then
                    lmf = InStr(lmf + 1, LTtext, curpar)
                    ' lmf becomes the 0-based index just past the marker's "]", and the next block
                    ' starts there.
                    lmf = InStr(lmf, LTtext, "]") + 1
                    ' At most 2,000,000 characters are taken. Near the end of the text, whatever
                    ' remains is taken instead.
                    If lmf > LTtext.Length - 2000000 Then
                        para = LTtext.Substring(lmf)
                    Else
                        para = LTtext.Substring(lmf, 2000000)
                    End If
                End If
                If MSmode Then
                    lmf = InStr(lmf + 1, MStext, curpar)
                    lmf = InStr(lmf, MStext, "]") + 1
                    If lmf > MStext.Length - 2000000 Then
                        para = MStext.Substring(lmf)
                    Else
                        para = MStext.Substring(lmf, 2000000)
                    End If
                End If
                If RHmode Then
                    lmf = InStr(lmf + 1, RHtext, curpar)
                    lmf = InStr(lmf, RHtext, "]") + 1
                    If lmf > RHtext.Length - 2000000 Then
                        para = RHtext.Substring(lmf)
                    Else
                        para = RHtext.Substring(lmf, 2000000)
                    End If
                End If
                If STmode Then
                    lmf = InStr(lmf + 1, STtext, curpar)
                    lmf = InStr(lmf, STtext, "]") + 1
                    If lmf > STtext.Length - 2000000 Then
                        para = STtext.Substring(lmf)
                    Else
                        para = STtext.Substring(lmf, 2000000)
                    End If
                End If
                ' Only text up to the last "]" in the window is shown, so the block ends on a
                ' marker. The next PageDown reads that marker back from RTF1. lmt records the
                ' absolute end.
                newp = InStrRev(para, "]")
                lmt = lmf + newp
                prevpar = curpar
                Label1.Text = curpar
                Label1.Refresh()
                para = "    " & para.Substring(0, newp)
                If InStr(para, Chr(13) & Chr(10)) = 0 Then
                    ' Bare CRs become a break plus indent here. The CRLF case matches PageUp.
                    para = para.Replace(Chr(13), "\par" & Chr(13) & "    ")
                Else
                    para = para.Replace(Chr(13) & Chr(10), "\par" & Chr(13) & Chr(10) & "    ")
                End If
                para = para.Replace("<R>", "\par" & Chr(13) & Chr(10))
                RTF1.Rtf = Header & para
                RtfText = RTF1.Text
                Highlights()
                RTF1.Select(0, 0)
                Label13.Text = ""
                Label13.Refresh()
                e.SuppressKeyPress = True
            Else
                RTF3.Text = ""
                RTF3.Visible = False
                Panel1.Visible = False
                DoLayout()
            End If
        End If
        ' Key codes 48 to 57 are the digits 0 to 9, and Chr of the code gives the digit character
        ' added to TextBox1.
        If e.KeyCode > 47 And e.KeyCode < 58 Then  'titlesearch-parascroll
            TextBox1.Text += Chr(e.KeyCode)
            Dim num = TextBox1.Text
            If KjvMode Then
                keynav = True
                ' Three digits set ky for the Return block. biblechap is set only when the number
                ' does not exceed Chapters(biblebook).
                If num.Length = 3 Then
                    ky = True
                    If Convert.ToInt32(num) > Chapters(biblebook) Then
                        num = num.Substring(0, num.Length - 1)
                    Else
                        biblechap = num
                    End If
                End If
            Else
                ' When pt is a digit followed by "T", a digit key from 1 to 9 jumps straight to
                ' that volume. "0T" is not in the list, so 0 is ignored here.
                If pt.Substring(1) = "T" And IsNumeric(pt.Substring(0, 1)) Then
                    para = Chr(e.KeyCode) & "T"
                    If InStr(" 1T2T3T4T5T6T7T8T9T", para) > 0 Then
                        pt = para
                        para = Chr(e.KeyCode + 1) & "T"
                        If e.KeyCode = Keys.D9 Then
                            para = "[WF"
                        End If
                        ' newp is the 0-based index of "[" on the chosen marker. For a next marker
                        ' such as "4T", InStr minus 2 lands on its "[", so the slice stops just
                        ' before it. After 9 the slice ends at "[WF".
                        newp = InStr(SopText, "[" & pt) - 1
                        startp = InStr(SopText, para) - 2
                        para = "    " & SopText.Substring(newp, startp - newp)
                        para = para.Replace(Chr(10), "\par" & Chr(13) & Chr(10) & "    ")
                        para = para.Replace("<R>", "\par" & Chr(13) & Chr(10))
                        RTF1.Rtf = Header & para
                        RtfText = RTF1.Text
                        Highlights()
                        RTF1.Select(0, 0)
                        ' The key code minus 48 is the digit's value, so D3 passes 3.
                        TCtitle(e.KeyCode - 48)
                        Label1.Refresh()
                        TextBox1.Text = ""
                        RTF1.Focus()
                    End If
                End If
                If pt.Substring(1) = "SP" Then
                    ' Code 52 is "4", so only 1 to 4 select a volume, and "0SP" is absent from the
                    ' list. Volume 4 ends at the "[1T" marker.
                    If e.KeyCode > 52 Then
                        Exit Sub
                    End If
                    para = Chr(e.KeyCode) & "SP"
                    If InStr(" 1SP2SP3SP4SP", para) > 0 Then
                        pt = para
                        para = Chr(e.KeyCode + 1) & "SP"
                        If pt = "4SP" Then
                            para = "[1T"
                        End If
                        newp = InStr(SopText, "[" & pt) - 1
                        startp = InStr(SopText, para) - 2
                        para = "    " & SopText.Substring(newp, startp - newp)
                        para = para.Replace(Chr(10), "\par" & Chr(13) & Chr(10) & "    ")
                        para = para.Replace("<R>", "\par" & Chr(13) & Chr(10))
                        RTF1.Rtf = Header & para
                        RtfText = RTF1.Text
                        Highlights()
                        RTF1.Select(0, 0)
                        Label1.Text = "Spirit of Prophecy Vol. " & Chr(e.KeyCode)
                        Label1.Refresh()
                        TextBox1.Text = ""
                        RTF1.Focus()
                    End If
                End If
            End If
            ' Every digit is suppressed so that it never types into RTF1.
            e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.C AndAlso e.Modifiers = Keys.Control Then
            ' The copy replaces "|" with spaces and places plain text on the clipboard. With no
            ' selection, nothing is suppressed and the box handles Ctrl+C itself.
            para = RTF1.SelectedText
            If para <> "" Then
                para = para.Replace("|", " ")
                Clipboard.Clear()
                Clipboard.SetText(para, TextDataFormat.Text)
                e.SuppressKeyPress = True
            End If
        Else
            ' Codes 65 to 90 are A to Z. The Else around this block means Return, Escape and
            ' Backspace are handled only when the key is not Ctrl+C.
            If e.KeyCode > 64 And e.KeyCode < 91 And Not e.Control Then   'SUPPORTS LEGACY PARAGRAPH HANDLING
                Dim tx As String
                ' Codes are space-separated, so a typed pair matches by substring inside one
                ' entry. "ZZ" would match inside "ZZZ".
                tx = " AA AM CO DA ED EV EW GC HS LP LS MB MH PP PK SC SG SJ SP 1T 2T 3T 4T 5T 6T 7T 8T 9T WF AD AV AC AG AY BA BE BS BT BU CA CE CG " &
                    "CN CR CU DS EC EM FP GA GB GD GH GM GT GS HR HM IR LU ME MM MG MN MW MR NR NS NY NP NI NU OL OW " &
                    "PH PU PR RP PT RH SA SF SS ST SW TI TM VI WB WI WM WR YI ZZZ LM"
                TextBox1.Text += Chr(e.KeyCode)
                keynav = True
                If KjvMode Then  'KJV Title Search
                    ' In KJV mode, "SOP" switches to SopMenu. Any other three letters set ky so
                    ' they are looked up as a book code.
                    If TextBox1.Text.Length = 3 Then
                        If TextBox1.Text.ToUpper = "SOP" Then
                            SopMenu()
                            TextBox1.Text = ""
                        Else
                            ky = True
                        End If
                    End If
                    e.SuppressKeyPress = True
                Else
                    If TextBox1.Text.Length = 2 Then
                        ' LT and MS are handled apart from the table, and KJ waits for the V of
                        ' "KJV". Any other pair that is not in tx clears the entry and shows
                        ' GroupBox3.
                        If TextBox1.Text = "LT" Or TextBox1.Text = "MS" Then
                            ky = True
                            pt = TextBox1.Text
                        ElseIf TextBox1.Text <> "KJ" Then
                            ' The typed letters already come from upper-case key codes, so ToUpper
                            ' does not change the match.
                            pp = InStr(tx, TextBox1.Text.ToUpper)
                            If pp = 0 Then
                                RTF1.Visible = True
                                RTF1.Height = 1
                                RTF1.Focus()
                                GroupBox3.Visible = True
                                TextBox1.Text = ""
                                Exit Sub
                            Else
                                ky = True
                                pt = TextBox1.Text
                            End If
                        End If
                    Else
                        If TextBox1.Text.ToUpper = "KJV" Then
                            ShowBibleMenu()
                        End If
                    End If
                    e.SuppressKeyPress = True
                End If
            End If
            ' In highlight editing, Return only saves and redraws highlights and ends that mode.
            ' No lookup is made.
            If e.KeyCode = Keys.Return Or ky = True Then  'title search
                If HiEdit Then
                    SaveHighlight()
                    Highlights()
                    HiEdit = False
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
                Dim keyseq As String = TextBox1.Text
                Dim istext As Boolean = False
                Dim nval As Integer
                Try
                    ' A purely numeric entry sets istext. Anything else must be two or three
                    ' characters: two pick a code in pt and switch to SopMode, and three switch to
                    ' KjvMode.
                    nval = Convert.ToInt32(keyseq)
                    istext = True
                Catch ex As Exception
                    istext = False
                    nval = 0
                    If keyseq.Length < 2 Or keyseq.Length > 3 Then
                        TextBox1.Text = ""
                        Exit Sub
                    End If
                    If keyseq.Length = 2 Then
                        SopMode = True
                        KjvMode = False
                        pt = keyseq
                        keyseq = ""
                    End If
                    If keyseq.Length = 3 Then
                        KjvMode = True
                        SopMode = False
                    End If
                End Try
                If KjvMode Then
                    ' Three characters under 100 are treated as a book code, matched
                    ' case-insensitively against the space-separated list. A hit loads that book
                    ' at "1:1|", and a miss just clears the entry.
                    If keyseq.Length = 3 And nval < 100 Then
                        Dim ar As String = keyseq.ToUpper
                        pp = InStr("GEN EXO LEV NUM DEU JOS JDG RTH 1SA 2SA 1KI 2KI 1CH 2CH EZR NEH EST JOB PSA PRO ECC SOS ISA JER LAM EZE DAN HOS JOE AMO OBA JON MIC " &
                                 "NAH HAB ZEP HAG ZEC MAL MAT MAR LUK JOH ACT ROM 1CO 2CO GAL EPH PHP COL 1TH 2TH 1TI 2TI TIT PHM HEB JAM 1PE 2PE 1JN 2JN 3JN JUD REV", ar, CompareMethod.Text)
                        If pp > 0 Then
                            Allbible = False
                            biblechap = "1:1|"
                            LoadKjv(ar)
                            TextBox1.Text = ""
                            e.SuppressKeyPress = True
                            RTF1.Select(0, 0)
                            RTF1.Visible = True
                            RTF1.Focus()
                            Exit Sub
                        Else
                            TextBox1.Text = ""
                            Exit Sub
                        End If
                    Else
                        ' A zero value, including non-numeric input, runs FindText. A number
                        ' within the book's chapter count, such as 12, selects "12:1|" in RTF1,
                        ' scrolls to it, and leaves the caret just after it.
                        If nval = 0 Then
                            searching = True
                            FindText(keyseq)
                            searching = True
                            TextBox1.Text = ""
                        Else
                            If Convert.ToInt32(keyseq) <= Chapters(biblebook) Then
                                searching = False
                                biblechap = keyseq & ":1|"
                                If RTF1.Find(biblechap) > -1 Then RTF1.Select(RTF1.Find(biblechap), biblechap.Length)
                                RTF1.ScrollToCaret()
                                RTF1.Select(RTF1.SelectionStart + RTF1.SelectionLength, 0)
                                searching = True
                                TextBox1.Text = ""
                            End If
                        End If
                    End If
                End If
                If SopMode Then
                    SopMode = True
                    Allmode = False
                    ' A numeric entry is sent to FindRef joined to pt, so "PP" and "34" give
                    ' "PP34". Otherwise the pt text is loaded and RTF1 finds "[" plus pt, because
                    ' keyseq was emptied for two-letter codes.
                    If istext Then
                        RTF1.Visible = False
                        searching = False
                        FindRef(pt & keyseq)
                        searching = True
                        TextBox1.Text = ""
                        RTF1.Visible = True
                    Else
                        RTF1.Visible = False
                        LoadSop(pt)
                        RTF1.Find("[" & pt & keyseq)
                        RTF1.ScrollToCaret()
                        TextBox1.Text = ""
                        RTF1.Visible = True
                    End If
                End If
                ' A three-character entry under 100 that reaches this point loads pt, hides
                ' GroupBox3 and lays out the form again.
                If keyseq.Length = 3 And nval < 100 Then
                    LoadSop(pt)
                    Highlights()
                    TextBox1.Text = ""
                    GroupBox3.Visible = False
                    RTF1.Visible = True
                    DoLayout()
                    e.SuppressKeyPress = True
                    Exit Sub
                Else
                    e.SuppressKeyPress = True
                End If
            End If
            ' Escape always leaves highlight editing and stops the player. It then closes only the
            ' first open item in this order: RTF6, LV1, a HotPink Button8, then the menus.
            ' Otherwise it switches between the Bible and SOP menus.
            If e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                Label1.Visible = True
                HiEdit = False
                StopPlayer()
                If RTF6.Visible Then
                    RTF6.Visible = False
                ElseIf LV1.Visible Then
                    LV1.Visible = False
                    LV1.Clear()
                    Web.Visible = True
                ElseIf Button8.BackColor = Color.HotPink Then
                    Button8.BackColor = SystemColors.ControlLight
                ElseIf LV2.Visible Or RTF3.Visible Or RTF4.Visible Or RTHistory.Visible Then
                    HideMenus()
                Else
                    If KjvMode Then
                        If GroupBox1.Visible Then
                            SopMenu()
                        Else
                            ShowBibleMenu()
                        End If
                        TextBox1.Text = ""
                    Else
                        If GroupBox3.Visible Then
                            ShowBibleMenu()
                        Else
                            SopMenu()
                        End If
                        TextBox1.Text = ""
                    End If
                End If
            End If
            ' Backspace edits only the TextBox1 entry, and suppressing it keeps RTF1's text
            ' unchanged.
            If e.KeyCode = Keys.Back Then
                Dim numl As String = TextBox1.Text
                If numl.Length > 0 Then
                    numl = numl.Substring(0, numl.Length - 1)
                    TextBox1.Text = numl
                End If
                e.SuppressKeyPress = True
            End If
        End If
    End Sub
End Class
