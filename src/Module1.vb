' Loads scripture and SoP texts into the main rich-text box, searches them, and paints the user's
' highlights and notes from the .oat index files. LoadKjv and LoadSop cut one book out of a large
' in-memory corpus string, turn its line breaks into RTF \par codes, put it in Form1.RTF1 behind
' Header, and then call Highlights. FindText scans the active text with NextMode or NextMulti and
' FindNext, fills LV2 with one row per paragraph, and opens the first row through ShowHit and
' FindRef. The mode flags and the fpt/cpt cursor pair are module-wide state that nearly every
' routine reads and overwrites, so the order of calls matters. SaveHighlight and UpdateIndex
' rewrite an index file and then repaint.
Imports System.Text
Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Every member is shared, so the mode flags, positions and loaded texts act as one global state.
''' Form1 and these routines both read and change that state.
''' </summary>
Module Module1
    Public ver As String = "3.5.3"
    Public indexsrch As String = ""
    Public index As Integer = 0              'Local index to highlights
    Public biblebook As String
    Public biblechap As String
    ''' <summary>
    ''' Set by LoadKjv to the next book's first verse id, for example "Exo 1:1|", or to "ZZZ|" after
    ''' the last book. FindText and Highlights use it as the end marker of the current book.
    ''' </summary>
    Public kjvend As String                  'Last verse highlighted
    Public Allmode As Boolean = False        ' All of SoP mode
    Public Allbible As Boolean = False       ' KJV with all book text shown
    ''' <summary>
    ''' LoadKjv sets KjvMode, LoadSop sets SopMode or one of the LT/MS/RH/ST flags, and FindRef
    ''' clears all six before it sets one. The routines test these flags in different orders, so
    ''' they are kept one-at-a-time.
    ''' </summary>
    Public KjvMode As Boolean = True        'True if text from King James version
    Public LTmode As Boolean = False        'True if text is  from Letters file
    Public MSmode As Boolean = False        'True if text is  from Manuscripts file
    Public RHmode As Boolean = False        'True if text is  in Review 
    Public STmode As Boolean = False        'True if text is  in Signs 
    Public RtfMode As Boolean = False       'True if SoP text is from formatted Rtf
    Public SopMode As Boolean = False       'True if text is SoP

    Public linect As Integer = 0  'find count
    Public ReadStart As Integer = 0

    ''' <summary>
    ''' These corpus strings are searched with InStr. Its 1-based results are stored in fpt and cpt
    ''' and are also passed straight to 0-based Substring calls, so an extracted slice usually
    ''' starts one character after the found marker.
    ''' </summary>
    Public kjvText As String        'King James version of complete Bible. 
    Public SopText As String        'All SoP lowercase for searching
    Public LTtext As String         'Letters full mode lowercase for searching
    Public RHtext As String         'Review and Herald
    Public STtext As String         'SIgns
    Public MStext As String         'Manuscripts full mode lowercase for searching
    Public TCtext As String         'Testimonies to the Church
    Public StrongText As String     'Strongs KJ Text
    Public LinearText As String     'Interlinear English text
    Public GreekText As String      'Interlinear Greek text
    Public HebrewText As String     'Interlinear Hebrew text

    '==================================================================
    Public RtfText As String        'Active full text
    ''' <summary>
    ''' Prepended to every body assigned to RTF1.Rtf and RTF3.Rtf. Those bodies are raw text
    ''' carrying \par and \fs control words.
    ''' </summary>
    Public Header As String         'para options
    ''' <summary>
    ''' Current book code. LoadSop and LoadKjv set it, Highlights uses it to choose the index file
    ''' outside KJV mode, and SaveHighlight uses it as the index file name.
    ''' </summary>
    Public pt As String = ""
    Public nd As String = ""
    ''' <summary>
    ''' LoadKjv skips reloading when the requested book equals lastpt. It resets lastpt to three
    ''' spaces after each load, so only a caller that stores the book code afterwards, as FindRef
    ''' does, can avoid a reload.
    ''' </summary>
    Public lastpt As String = "   "   'Bible Book is last pt if "   " SP was last if beginning book
    Public Lines As Integer
    ''' <summary>
    ''' Search cursor and start of the current paragraph. NextMode and NextMulti move it to the next
    ''' match, or to 0 when there is none. GetSopParid and GetKjvParid overwrite it with the
    ''' paragraph start, so callers save it first.
    ''' </summary>
    Public fpt As Integer
    ''' <summary>
    ''' End of the current paragraph or line, set together with fpt by the paragraph-id helpers.
    ''' FindNext also sets it to the end of the context line.
    ''' </summary>
    Public cpt As Integer
    ''' <summary>
    ''' Start offset and end of the LT/MS/RH/ST chunk that LoadSop places into RTF1, measured in the
    ''' full corpus string.
    ''' </summary>
    Public lmf As Integer
    Public lmt As Integer
    Public CountAll As Integer
    Public HiEdit As Boolean = False
    Public BMS As Boolean = False
    Public rtf3changed As Boolean = False
    Public helpstate(20) As Boolean
    Public Strongs As Boolean = False
    Public Linear As Boolean = False
    Public Hebrew As Boolean = False
    Public Greek As Boolean = False
    Public grammar As Boolean = False
    ''' <summary>
    ''' When true, GetSopParid reads the full corpus string of the active mode instead of RtfText,
    ''' and FindNext adds result rows. LoadChunk and Highlights switch it on and off around their
    ''' own id lookups.
    ''' </summary>
    Public searching As Boolean = True
    ''' <summary>
    ''' True when the search string contains a comma. Scanning then follows srch(0), and srch(1)
    ''' must also occur in the same paragraph.
    ''' </summary>
    Public multi As Boolean = False
    Public keynav As Boolean = False

    Public StrongNum As Boolean = False
    Public StrongEntry As String = ""

    Public History As New List(Of String)
    Public HistNdx As Integer = 0      'backbutton index
    ''' <summary>
    ''' FindNext adds rows only while this is true. FindText hides an empty result list only when it
    ''' is true.
    ''' </summary>
    Public AddHist As Boolean = True
    ''' <summary>
    ''' A value of 5 starts a search at the Letters text and 3 limits it to SopMode. Any value above
    ''' 0 makes the search move on to the next corpus when one runs out. It also makes NextMode,
    ''' NextMulti and GetSopParid read SopText rather than the loaded RtfText.
    ''' </summary>
    Public AllCount As Integer
    Public par As Integer
    Public curpar As String         'Current paragraph id
    Public noteid As String         'Current tag id
    Public firstfind As Integer     'paragraph id of first found word
    Public lastfn As String         'id of last footnote link
    Public lastnd As String         'Last verse for tooltips
    Public serifs As Boolean = False
    Public ndxpath As String = ""   'Open Index path and file pointer
    Public imglist As String        'tooltips images
    Public imgcount As Integer      'Image index
    Public imgend As Integer        'Length of image data
    Public kjload As Boolean        'Load full text and find
    Public backpar As String        'back button paragraph
    ''' <summary>
    ''' Filled by Split(","). Only the first two elements are used by the search and by FindRef's
    ''' plum marking.
    ''' </summary>
    Public srch As Array            'Multi search terms
    Public LastNote As String       'popup note from full mode
    ''' <summary>
    ''' Rebuilt by every Highlights call, with one entry for each note mark painted in RTF1.
    ''' </summary>
    Public NoteMarks As New List(Of Tuple(Of Integer, Integer)) 'start and length of each note mark
    Public lastdn As Integer         'previous note position
    Public prevpar As String        'previous note paragraph
    ''' <summary>
    ''' The term FindRef paints in plum after it opens a result.
    ''' </summary>
    Public HITsrch As String        'Current active search term
    Public hs As String             'highlight selection
    ''' <summary>
    ''' SaveHighlight rebuilds an index file as firstndx &amp; curpar &amp; hndx &amp; CRLF &amp;
    ''' lastndx. hndx holds the current line's "start,length,color;" entries and any trailing "NT;"
    ''' note.
    ''' </summary>
    Public hndx As String           'highlight index
    Public firstndx As String       'index from beginning of book
    Public lastndx As String        'remaining index 
    ''' <summary>
    ''' Colour letter written into index entries. Highlights paints only Y, G, B and P.
    ''' </summary>
    Public bgc As String            'selection background color
    ''' <summary>
    ''' Folder below the application startup path that holds the .oat index files.
    ''' </summary>
    Public indexPath As String      'Path to index files
    Public Path As String           'Path to all of SoP text
    Public lastvpt As Integer       'vertical scroll pos
    ''' <summary>
    ''' Standard Win32 rich-edit message ids for reading and setting the scroll position, built on
    ''' WM_USER, with the matching scroll-bar selectors.
    ''' </summary>
    Const WM_USER As Integer = 1024
    Const EM_GETSCROLLPOS As Integer = WM_USER + 221
    Const EM_SETSCROLLPOS As Integer = WM_USER + 222
    Const SB_HORZ As Integer = 0
    Const SB_VERT As Integer = 1
    Const SB_BOTH As Integer = 3

    ''' <summary>
    ''' Clears the result panes, picks the text to scan and, in Strongs mode, only shows one
    ''' dictionary entry. Otherwise it collects one LV2 row per matching paragraph through FindNext,
    ''' shows the count and elapsed time, and opens the first row through ShowHit.
    ''' </summary>
    Public Sub FindText(searchstring As String)

        Dim sw As New Stopwatch
        Dim findct As Integer = 0
        Dim curlen As Integer
        Dim BMf As Boolean = False
        Dim findp As String = ""

        ' An empty search only returns focus to the text.
        If searchstring = "" Then
            Form1.RTF1.Focus()
            Exit Sub
        End If

        sw.Restart()
        Form1.RTF3.Visible = False
        Form1.Panel1.Visible = False
        Form1.RTF6.Visible = False
        ' A "]" in the search string marks a bookmark-style lookup. FindNext then finds the
        ' positions but adds no rows.
        If InStr(searchstring, "]") > 0 Then
            BMf = True
        End If

        ' With all books shown, or no book loaded, the whole KJV string is scanned. Otherwise the
        ' range runs from the book's "<code> 1:1|" verse id to the next book's first verse id held
        ' in kjvend.
        If KjvMode Then
            If Allbible Or biblebook = "" Then 'All books, also with no book loaded
                RtfText = kjvText
            Else
                curlen = InStr(kjvText, biblebook & " 1:1|") - 1
                kjvend = kjvend.Substring(0, kjvend.Length - 1) & "|"
                findct = InStr(kjvText, kjvend)
                RtfText = kjvText.Substring(curlen, findct - curlen)
            End If

            If InStr(searchstring, ",") > 0 Then
                multi = True
                srch = searchstring.Split(",")
            End If

            ' With no book loaded the range markers span from the first chapter to the "ZZZ"
            ' sentinel that closes the book list.
            If (biblebook = "") Then
                pt = "Gen 1"
                nd = "ZZZ"
                RtfText = kjvText
            Else
                If (biblechap = "") Then
                    pt = biblebook & " 1:1"
                Else
                    ' Collapses a doubled colon so pt becomes a normal "Book chapter:verse" form.
                    biblechap = Replace(biblechap, "::", ":")
                    pt = biblebook & " " & biblechap
                End If
                If nd = "Rev" Then
                    nd = "ZZZ"
                Else
                    nd = kjvend & " 1:"
                End If
            End If

            ' Books in the listed New Testament codes use the Greek dictionary text and the rest
            ' use Hebrew. An empty biblebook matches at position 1 of the list, because InStr
            ' finds an empty string at the start, so it counts as Greek.
            If Strongs Then
                Dim ScriptPath As String

                If InStr("Mat Mar Luk Joh Act Rom 1Co 2Co Gal Eph Php Col 1Th 2Th 1Ti 2Ti Tit Phm Heb Jam 1Pe 2Pe 1Jn 2Jn 3Jn Jud Rev",
                         biblebook) > 0 Then
                    ScriptPath = "Greek"
                Else
                    ScriptPath = "Hebrew"
                End If

                ' The second character is examined next, so one-character strings cannot be
                ' handled.
                If searchstring.Length < 2 Then
                    Exit Sub
                End If

                ' A digit in the second position means the whole string is looked up as an entry
                ' number. A word is looked up only where it begins a line, hence the CRLF in
                ' front.
                If InStr("0123456789", searchstring.Substring(1, 1)) > 0 Then

                    If ScriptPath = "Hebrew" Then
                        curlen = InStr(HebrewText, searchstring)
                    Else
                        curlen = InStr(GreekText, searchstring)
                    End If
                Else
                    pt = searchstring
                    If ScriptPath = "Hebrew" Then
                        curlen = InStr(HebrewText, vbCrLf & pt)
                    Else
                        curlen = InStr(GreekText, vbCrLf & pt)
                    End If

                End If
                ' The entry runs from the match up to the next line starting with "H" (or "G"). If
                ' no later entry follows, findp stays empty and RTF6 is shown blank. The routine
                ' then exits without scanning for hits.
                If curlen > 0 Then

                    findp = ""
                    If ScriptPath = "Hebrew" Then
                        findct = InStr(curlen, HebrewText, vbCrLf & "H")
                        If findct > 0 Then
                            findp = HebrewText.Substring(curlen - 1, findct - curlen)
                        End If
                    Else
                        findct = InStr(curlen, GreekText, vbCrLf & "G")
                        If findct > 0 Then
                            findp = GreekText.Substring(curlen - 1, findct - curlen)
                        End If
                    End If
                    Form1.RTF6.Text = findp
                    Form1.RTF6.Visible = True
                    Form1.DoLayout()
                    Exit Sub
                End If

            End If  'KJSS search

            ' Interlinear layout puts the result list directly under the browser control.
            If Linear Then
                Form1.Web.Height = Form1.LV2.Top
                Form1.LV2.Refresh()
                Form1.LV2.BringToFront()
                Form1.Label2.BringToFront()
                Form1.LV2.Visible = True
            End If
        End If


        ' Resetting multi here means a comma split made earlier in this call is redone with the
        ' same result for every mode.
        multi = False
        If InStr(searchstring, ",") > 0 Then
            multi = True
            srch = searchstring.Split(",")    'For future >2
        End If

        ' Only the Letters flag is set for a search of everything. The corpus chaining below then
        ' steps through the others.
        If (AllCount = 5) Then
            LTmode = True  'Search everything
            MSmode = False
            SopMode = False
            RHmode = False
            STmode = False
        End If

        If (AllCount = 3) Then
            LTmode = False  'Search SoP
            MSmode = False
            SopMode = True
            RHmode = False
            STmode = False
        End If

        ' The list is rebuilt with two columns, the reference and a context snippet, and the
        ' second column's width follows RTF1.
        Form1.LV2.Clear()
        Form1.LV2.HeaderStyle = ColumnHeaderStyle.Clickable
        Form1.LV2.Columns.Add("Reference", 120)
        Form1.LV2.Columns.Add("Textual Context", Form1.RTF1.Width - 150)
        Form1.LV2.View = View.Details
        Form1.LV2.Refresh()
        If kjload Then
            Form1.LV2.Visible = False
        Else
            If Form1.GroupBox1.Visible = False And Form1.GroupBox3.Visible = False Then
                Form1.LV2.Visible = True
            End If
        End If

        If BMS = False Then
            Form1.RTF4.Visible = False
            Form1.Button76.Visible = False
        End If

        Form1.Label13.Text = "Searching" & vbCrLf & "               "   '15 spaces
        Form1.Label13.Visible = True
        Form1.Label13.Refresh()
        linect = 0
        firstfind = 0
        searching = True

        ' If multi words ignore word order
        ' Find First result
        fpt = 1
        If (multi = True) Then
            Call NextMulti(srch(0))
        Else
            Call NextMode(searchstring)
        End If

        ' When the current corpus has no match, the search moves LT, MS, SoP, RH, ST in turn with
        ' fpt reset to 1, and stops after ST or in KJV mode.
        If AllCount > 0 Then
            'All books or all entire SoP
            While (fpt = 0)
                If LTmode Then
                    LTmode = False
                    MSmode = True
                    fpt = 1
                ElseIf MSmode Then
                    MSmode = False
                    SopMode = True
                    fpt = 1
                ElseIf SopMode Then
                    SopMode = False
                    RHmode = True
                    fpt = 1
                ElseIf RHmode Then
                    RHmode = False
                    STmode = True
                    fpt = 1
                ElseIf STmode Or KjvMode Then
                    STmode = False
                    Exit While
                End If

                If (multi = True) Then
                    Call NextMulti(srch(0))
                Else
                    Call NextMode(searchstring)
                End If

            End While
        End If
        curlen = fpt
        ' FindNext returns only once fpt has reached 0, so this loop body normally runs a single
        ' time.
        If fpt > 0 Then
            findct = 1
            While searching
                Form1.Label13.Visible = True
                findct = FindNext(searchstring, findct, BMf)
                If (fpt = 0) Then
                    Exit While
                End If
                Form1.Label13.Text = linect.ToString()
                Form1.Label13.Refresh()
            End While
        End If

        sw.Stop()
        searching = False

        ' The reported total is the number of rows in LV2, not FindNext's return value.
        findct = Form1.LV2.Items.Count
        Form1.Label13.Text = findct.ToString & " found" & vbCrLf & (sw.ElapsedMilliseconds / 1000) & " sec"
        Form1.Label13.Visible = True
        Form1.Label13.Refresh()
        Form1.LV2.Visible = True
        If (Form1.LV2.Items.Count > 0) Then
            Form1.LV2.Items(0).Selected = True
        End If

        Form1.RTF1.Visible = True

        ' When nothing was found the list and its button are hidden. If a table-of-contents group
        ' is open, RTF1 is hidden too so the group stays in front.
        If ((findct = 0) And (firstfind = 0) And (AddHist = True)) Then
            Form1.LV2.Visible = False
            Form1.Button146.Visible = False
            If ((Form1.GroupBox3.Visible = True) Or (Form1.GroupBox1.Visible = True)) Then
                Form1.RTF1.Visible = False
            End If
        Else
            If findct > 0 Then
                Form1.Button146.Visible = True
                ' More than 20 rows gives a 200-pixel list and note pane, while 1 to 20 rows gives
                ' 90 pixels.
                If findct > 20 Then
                    Form1.LV2.Height = 200
                    Form1.RTF3.Height = 200
                ElseIf findct = 0 Then
                    If StrongNum = False Then
                        Form1.LV2.Visible = False
                    End If
                Else
                    Form1.LV2.Height = 90
                    Form1.RTF3.Height = 90
                End If
            End If
            Form1.GroupBox1.Visible = False
            Form1.GroupBox3.Visible = False
            Form1.Button76.Text = "NOTE"
            Form1.Button76.Visible = True
            Form1.Button146.Visible = True
            par = firstfind
            Form1.ShowButtons()
            ' Find selects the first occurrence in the displayed text. The caret is then moved
            ' back up to 500 characters so the hit sits lower in the view rather than on the top
            ' line.
            Form1.RTF1.Find(searchstring)     'search reference
            Form1.RTF1.ScrollToCaret()
            curlen = Form1.RTF1.SelectionStart
            If curlen < 500 Then
                Form1.RTF1.Select(0, 0)
            Else
                Form1.RTF1.Select(Form1.RTF1.SelectionStart - 500, 0) 'When searching for verse scroll until found word is visible
            End If

            Form1.RTF1.ScrollToCaret()
            If BMS = False Then
                Form1.RTF3.Visible = False
                Form1.Panel1.Visible = False
            End If
            ' The note pane reappears only when it holds more than five characters.
            If Form1.RTF3.TextLength > 5 Then
                Form1.RTF3.Visible = True
            End If

            ' Row 0 was selected above, so ShowHit opens that reference. Clearing RtfText makes
            ' FindRef reload the book before it marks HITsrch in plum.
            If (Form1.LV2.Items.Count > 0) Then
                Form1.LV2.Visible = True
                Form1.LV2.Focus()
                If multi = True Then
                    HITsrch = srch(0)  'First search term
                Else
                    HITsrch = searchstring
                End If
                RtfText = ""  'Highlighting index changes active rtf1.text
                ShowHit()
                Form1.Button3.Visible = True
                Form1.Visible = True
                Form1.Button6.Visible = True   'All Highlights
                Form1.Button7.Visible = True   'Quick Highlights
                Form1.Button8.Visible = True

            End If

            ' In interlinear mode the browser keeps the upper part and the list sits 27 pixels
            ' below it.
            If Linear Then
                Form1.Web.Height = Form1.RTF1.Height - 227
                Form1.LV2.Top = Form1.Web.Height + 27
                Form1.LV2.Height = 200
            End If

        End If
        Form1.DoLayout()

    End Sub '===FindText

    ''' <summary>
    ''' Walks the active text from fpt and adds one LV2 row per paragraph that contains the term, or
    ''' both terms for a comma search. Each row holds the paragraph id and up to 50 characters
    ''' before the hit through the end of its line. It returns findct plus the rows added. When a
    ''' corpus runs out it chains to the next one, as FindText does.
    ''' </summary>
    Public Function FindNext(searchstring As String, findct As Integer, BM As Boolean) As Integer

        Dim itmp As Integer
        Dim parpos As Integer
        Dim lstart As Integer
        Dim findt As String = ""
        Dim findp As String = ""
        Dim prev As String = ""
        Dim multif As Boolean = True
        Dim rtfp As String() = New String(2) {}

        While True
            ' The paragraph helpers overwrite fpt with the paragraph start, so the match position
            ' is kept in itmp and restored. parpos and cpt then bound the paragraph text in findt.
            itmp = fpt
            If KjvMode Then
                curpar = GetKjvParid(fpt, False)
                parpos = fpt
                fpt = itmp
                findt = RtfText.Substring(parpos, cpt - parpos)
            Else
                curpar = GetSopParid(fpt)
                parpos = fpt
                fpt = itmp
                If LTmode Then findt = LTtext.Substring(parpos, cpt - parpos)
                If MSmode Then findt = MStext.Substring(parpos, cpt - parpos)
                If RHmode Then findt = RHtext.Substring(parpos, cpt - parpos)
                If STmode Then findt = STtext.Substring(parpos, cpt - parpos)
                ' A single SoP book is read from the displayed text, and otherwise from the full
                ' SopText.
                If SopMode Then
                    If Allmode = False And RtfText <> "" Then
                        findt = RtfText.Substring(parpos, cpt - parpos)
                    Else
                        findt = SopText.Substring(parpos, cpt - parpos)
                    End If
                End If
            End If

            ' prev holds the id of the last row added, so more hits in that same paragraph add
            ' nothing.
            If curpar <> prev Then
                multif = True
                ' For two terms, the second must appear somewhere in the paragraph, compared
                ' without regard to case.
                If multi = True Then
                    If InStr(findt, srch(1), vbTextCompare) = 0 Then
                        multif = False
                    Else
                        multif = True
                    End If
                End If

                If multif = True Then
                    prev = curpar

                    ' Positions below 20 are raised to 20 so the backward line search starts
                    ' inside the text.
                    If itmp < 20 Then itmp = 20
                    ' lstart is the line break before the hit and cpt the break after it. A break
                    ' more than 50 characters back is replaced by a start 50 characters before the
                    ' hit. Example: hit at 1000 and previous break at 900 give a snippet from 950
                    ' to the line end.
                    If LTmode Then
                        lstart = InStrRev(LTtext, vbCr, itmp)
                        cpt = InStr(itmp, LTtext, vbCr)
                        If (itmp - lstart) > 50 Then lstart = itmp - 50
                        findp = LTtext.Substring(lstart, cpt - lstart)
                    End If
                    If MSmode Then
                        lstart = InStrRev(MStext, vbCr, itmp)
                        cpt = InStr(itmp, MStext, vbCr)
                        If (itmp - lstart) > 50 Then lstart = itmp - 50
                        findp = MStext.Substring(lstart, cpt - lstart)
                    End If
                    If RHmode Then
                        lstart = InStrRev(RHtext, vbCr, itmp)
                        cpt = InStr(itmp, RHtext, vbCr)
                        If (itmp - lstart) > 50 Then lstart = itmp - 50
                        findp = RHtext.Substring(lstart, cpt - lstart)
                    End If
                    If STmode Then
                        lstart = InStrRev(STtext, vbCr, itmp)
                        cpt = InStr(itmp, STtext, vbCr)
                        If (itmp - lstart) > 50 Then lstart = itmp - 50
                        findp = STtext.Substring(lstart, cpt - lstart)
                    End If
                    ' For KJV the snippet starts at the "|" that ends the verse id, so the
                    ' reference is not repeated in the context column.
                    If KjvMode Then
                        lstart = InStrRev(RtfText, "|", itmp, vbTextCompare)
                        cpt = InStr(itmp, RtfText, vbCr)
                        If (itmp - lstart) > 50 Then lstart = itmp - 50
                        findp = RtfText.Substring(lstart, cpt - lstart)
                    End If
                    If SopMode Then
                        If Allmode = False And AllCount = 0 Then
                            lstart = InStrRev(RtfText, vbLf, itmp)
                            cpt = InStr(itmp, RtfText, vbLf)
                            If (itmp - lstart) > 50 Then lstart = itmp - 50
                            findp = RtfText.Substring(lstart, cpt - lstart)
                        Else
                            lstart = InStrRev(SopText, vbLf, itmp)
                            cpt = InStr(itmp, SopText, vbLf)
                            If (itmp - lstart) > 50 Then lstart = itmp - 50
                            findp = SopText.Substring(lstart, cpt - lstart)
                        End If
                    End If

                    ' Index markers and line breaks are stripped so the snippet fits in one list
                    ' cell.
                    findp = findp.Replace("<R>", "")
                    findp = findp.Replace("[", "")
                    findp = findp.Replace("]", "")
                    findp = findp.Replace(vbCrLf, "")
                    findp = findp.Replace(vbLf, "")
                    findp = findp.Replace(vbCr, "")

                    ' Bookmark lookups, and runs outside an active search or with history adding
                    ' off, find positions without adding rows.
                    If (Not (BM) And searching And AddHist) Then
                        rtfp(0) = prev
                        rtfp(1) = findp.TrimStart

                        Form1.LV2.Items.Add(New ListViewItem(New String() {rtfp(0), rtfp(1)}))
                        findct += 1
                    End If
                End If
            End If
            ' The scan resumes four characters past the end of the snippet line, so further hits
            ' on that line are not visited.
            fpt = cpt + 4
            If (multi = True) Then
                Call NextMulti(srch(0))
            Else
                Call NextMode(searchstring)
            End If

            ' Same corpus chaining as in FindText, so one call to FindNext can cover every corpus
            ' in turn.
            If AllCount > 0 Then
                'All books or all entire SoP
                While (fpt = 0)
                    If LTmode Then
                        LTmode = False
                        MSmode = True
                        fpt = 1
                    ElseIf MSmode Then
                        MSmode = False
                        SopMode = True
                        fpt = 1
                    ElseIf SopMode Then
                        SopMode = False
                        RHmode = True
                        fpt = 1
                    ElseIf RHmode Then
                        RHmode = False
                        STmode = True
                        fpt = 1
                    ElseIf STmode Or KjvMode Then
                        STmode = False
                        Exit While
                    End If

                    If (multi = True) Then
                        Call NextMulti(srch(0))
                    Else
                        Call NextMode(searchstring)
                    End If

                End While
            End If

            If (fpt = 0) Then
                Exit While
            End If
            itmp = fpt

        End While
        ' The row counter that was passed in, plus one for each row added in this call.
        Return findct

    End Function

    ''' <summary>
    ''' Puts the heading for volume 1 to 9 in Label1. Any other value leaves the label unchanged.
    ''' </summary>
    Public Sub TCtitle(v As Object)
        Select Case v
            Case 1
                Form1.Label1.Text = "Testimonies to the Church Vol. 1 1855-1868"
            Case 2
                Form1.Label1.Text = "Testimonies to the Church Vol. 2 1868-1871"
            Case 3
                Form1.Label1.Text = "Testimonies to the Church Vol. 3 1872-1875"
            Case 4
                Form1.Label1.Text = "Testimonies to the Church Vol. 4 1875-1881"
            Case 5
                Form1.Label1.Text = "Testimonies to the Church Vol. 5 1881-1889"
            Case 6
                Form1.Label1.Text = "Testimonies to the Church Vol. 6 1900-1901"
            Case 7
                Form1.Label1.Text = "Testimonies to the Church Vol. 7 1902-1903"
            Case 8
                Form1.Label1.Text = "Testimonies to the Church Vol. 8 1903-1904"
            Case 9
                Form1.Label1.Text = "Testimonies to the Church Vol. 9 1904-1909"
        End Select
    End Sub

    Public Sub LoadSop(bk As String)
        ' Loads looked up SoP book to Rtf1.Text
        'and finds first highlight if any exist.

        Dim sw As New Stopwatch
        Dim curary As Integer
        Dim endar As Integer
        Dim bkend As String = ""
        Dim bkstr As String = ""
        ' Two-character book codes in text order, closed by a ZZZ sentinel. The code after bk
        ' names the book whose "[code]" marks where bk ends. Example: InStr gives the 1-based
        ' position of "DA", so Substring(curary + 2, 2) skips "DA " and reads "ED".
        Dim sopBks As String = " AA AM CO DA ED EV EW GC HS LP LS MB MH PP PK SC SG SJ SP TC WF AD AV AC AG AY BA BE BS BT BU " &
            "CA CE CG CN CR CU DS EC EM FP GA GB GD GH GM GT GS HR HM IR LU ME MM MG MN MW MR NR NS NY NP " &
            "NI NU OL OW PH PU PR RP PT RH SA SF SS ST SW TI TM VI WB WI WM WR YI 1T 2T 3T 4T 5T 6T 7T 8T 9T ZZZ"
        Dim visstate As Boolean
        Dim bookname As String

        ' The table-of-contents visibility is saved so RTF1 is revealed at the end only when the
        ' book was opened from there.
        visstate = Form1.GroupBox3.Visible   'Preserve Form2 toc state.
        Form1.GroupBox3.Visible = False

        bk = bk.ToUpper
        ' All numbered SG volumes load as the single SG span.
        If (bk = "1SG" Or bk = "2SG" Or bk = "3SG" Or bk = "4SG" Or bk = "5SG") Then
            bk = "SG"
        End If

        ' The numbered SP volumes end at the next volume, and the last one ends at the first
        ' Testimonies volume, so they skip the code-list lookup.
        If bk = "1SP" Or bk = "2SP" Or bk = "3SP" Or bk = "4SP" Then
            If bk = "1SP" Then bkend = "2SP"
            If bk = "2SP" Then bkend = "3SP"
            If bk = "3SP" Then bkend = "4SP"
            If bk = "4SP" Then bkend = "1T"

        Else
            If bk <> "MS" And bk <> "LT" Then
                curary = InStr(sopBks, bk)
                ' An unknown code clears the text and exits before any mode flag is changed.
                If curary = 0 Then
                    Form1.RTF1.Text = "" 'dont understand this syntax
                    Exit Sub
                End If
                bkend = sopBks.Substring(curary + 2, 2)
            End If
        End If
        SopMode = True
        LTmode = False
        MSmode = False
        RHmode = False
        STmode = False

        ' Sets the heading. The LT, MS, RH and ST cases also switch the mode and take the whole
        ' corpus string as the source to cut from.
        Select Case bk
            Case "AA"    'For headerstring
                Form1.Label1.Text = "Acts of the Apostles 1911"
            Case "AM"    'For headerstring
                Form1.Label1.Text = "Appeal to Mothers  1864"
            Case "CO"    'For headerstring
                Form1.Label1.Text = "Christ's Object Lessons 1900"
            Case "DA"    'For headerstring
                Form1.Label1.Text = "Desire of Ages 1898"
            Case "ED"    'For headerstring
                Form1.Label1.Text = "Education 1903"
            Case "EV"
                Form1.Label1.Text = "Evangelism excerpts 1946"
            Case "EW"    'For headerstring
                Form1.Label1.Text = "Early Writings 1882"
            Case "GC"    'For headerstring
                Form1.Label1.Text = "Great Controversy between Christ and Satan 1888"
            Case "HS"
                Form1.Label1.Text = "Historical Sketches of the Foreign Missions of SDA's 1886"
            Case "LP"    'For headerstring
                Form1.Label1.Text = "Sketches from the Life of Paul  1883"
            Case "LS"    'For headerstring
                Form1.Label1.Text = "Life Sketches of James and Ellen White  1888"
            Case "LT"    'Letters
                Form1.Label1.Text = "Letters Unpublished 1846-1915"
                SopMode = False
                LTmode = True
                bkstr = LTtext
            Case "MS"
                Form1.Label1.Text = "Manuscripts Unpublished 1846-1915"
                SopMode = False
                MSmode = True
                bkstr = MStext
            Case "RH"    ' Review and Herald Articles
                Form1.Label1.Text = "Review && Herald  1851-1915,39,56-59"
                SopMode = False
                RHmode = True
                bkstr = RHtext
            Case "ST"    ' Signs Articles
                Form1.Label1.Text = "Signs of the Times  1874-1915"
                SopMode = False
                STmode = True
                bkstr = STtext
            Case "MB"
                Form1.Label1.Text = "Thoughts from the Mount of Blessing  1896"    'For headerstring
            Case "MH"
                Form1.Label1.Text = "Ministry of Healing  1905"
            Case "PP"
                Form1.Label1.Text = "Patriarchs and Prophets  1890"
            Case "PK"
                Form1.Label1.Text = "Prophets and Kings 1917"
            Case "SC"
                Form1.Label1.Text = "Steps to Christ  1892"
            Case "SG"
                Form1.Label1.Text = "Spiritual Gifts  1858-1864"
            Case "SJ"
                Form1.Label1.Text = "Story of Jesus  1896"    'For headerstring
            Case "1SP", "2SP", "3SP", "4SP"
            Case "5SP"
                Form1.Label1.Text = "Spirit of Prophecy  1870-1884"
            Case "SP"
                Form1.Label1.Text = "Spirit of Prophecy Vol. 1"
            Case "TC"      'Bible Testimonies books
                Form1.Label1.Text = "Testimonies to the Church Vol. 1 1855-1868"
            Case "1T" : Call TCtitle(1)
            Case "2T" : Call TCtitle(2)
            Case "3T" : Call TCtitle(3)
            Case "4T" : Call TCtitle(4)
            Case "5T" : Call TCtitle(5)
            Case "6T" : Call TCtitle(6)
            Case "7T" : Call TCtitle(7)
            Case "8T" : Call TCtitle(8)
            Case "9T" : Call TCtitle(9)
            Case "WF"
                Form1.Label1.Text = "Word to the Little Flock  1847"
            Case "AD"   'Magazines and Papers
                Form1.Label1.Text = "Advance  1899"
            Case "AV"
                Form1.Label1.Text = "Advocate  1899-1902"
            Case "AC"
                Form1.Label1.Text = "Australasian Union Conference Record  1898-1914"
            Case "AG"
                Form1.Label1.Text = "Atlantic Union Gleaner  1902-1915"
            Case "AY"
                Form1.Label1.Text = "Australian Youth and Sabbath School Guide  1888-1889"
            Case "BA"
                Form1.Label1.Text = "East Michigan Banner  1905,1909"
            Case "BE"
                Form1.Label1.Text = "Bible Echo 1886-1902/Australian Signs of the Times 1903-1913"
            Case "BS"
                Form1.Label1.Text = "Broadside 1-3  1846,1849,1847"
            Case "BT"
                Form1.Label1.Text = "Bible Training School  1902-1917"
            Case "BU"
                Form1.Label1.Text = "Bulletin  1899"
            Case "CA"
                Form1.Label1.Text = "Canvasser  1890"
            Case "CE"
                Form1.Label1.Text = "Central Advance  1903"
            Case "CG"
                Form1.Label1.Text = "College Record  1878"
            Case "CN"
                Form1.Label1.Text = "Christian Education  1909"
            Case "CR"
                Form1.Label1.Text = "Christian Educator  1897"
            Case "CU"
                Form1.Label1.Text = "Columbia Union Messenger 1907"
            Case "DS"
                Form1.Label1.Text = "The Day-Star  1846"
            Case "EC"
                Form1.Label1.Text = "Echoes from the Field  1905"
            Case "EM"
                Form1.Label1.Text = "Educational Messenger  1908"
            Case "FP"
                Form1.Label1.Text = "Forest Park Reporter  1879"
            Case "GA"
                Form1.Label1.Text = "Church Officer's Gazette  1914"
            Case "GB"
                Form1.Label1.Text = "General Conference Bulletin  1894-1913"
            Case "GD"
                Form1.Label1.Text = "General Conference Daily Bulletin  1891-1899"
            Case "GH"
                Form1.Label1.Text = "Gospel Herald  1898-1910"
            Case "GM"
                Form1.Label1.Text = "Gospel Medical Messenger  1913"
            Case "GT"
                Form1.Label1.Text = "Gospel Health  1897"
            Case "GS"
                Form1.Label1.Text = "Good Samaritan  1899"
            Case "HR"
                Form1.Label1.Text = "Health Reformer/Good Health  1866"
            Case "HM"
                Form1.Label1.Text = "Home Missionary  1889"
            Case "IR"
                Form1.Label1.Text = "Indiana Reporter  1903"
            Case "LU"
                Form1.Label1.Text = "Lake Union Herald  1908"
            Case "ME"
                Form1.Label1.Text = "Medical Evangelist  1909"
            Case "MM"
                Form1.Label1.Text = "Medical Missionaries  1909"
            Case "MG"
                Form1.Label1.Text = "Messenger  1892"
            Case "MN"
                Form1.Label1.Text = "Minnesota Worker  1900"
            Case "MW"
                Form1.Label1.Text = "Missionary Worker  1912"
            Case "MR"
                Form1.Label1.Text = "Monthly Missionary Reading  1908"
            Case "NR"
                Form1.Label1.Text = "Nebraska Reporter  1905"
            Case "NS"
                Form1.Label1.Text = "Needs of the Cause in Australasia 1903"
            Case "NY"
                Form1.Label1.Text = "New York Indicator  1905"
            Case "NP"
                Form1.Label1.Text = "North Pacific Union Gleaner  1907-1915"
            Case "NI"
                Form1.Label1.Text = "Northern Illinois Recorder  1909"
            Case "NU"
                Form1.Label1.Text = "Northern Union Reaper  1905"
            Case "OL"
                Form1.Label1.Text = "Central Union Outlook  1913"
            Case "OW"
                Form1.Label1.Text = "Oriental Watchman  1909"
            Case "PH"
                Form1.Label1.Text = "Pacific Health Journal/Life and Health  1897-1902"
            Case "PU"
                Form1.Label1.Text = "Pacific Union Recorder  1901-1915"
            Case "PR"
                Form1.Label1.Text = "Present Truth UK  1885-1904"
            Case "RP"
                Form1.Label1.Text = "Report of the Progress/Southern Union Worker  1907,8,13"
            Case "PT"
                Form1.Label1.Text = "Present Truth  1849,1850"
            Case "SA"
                Form1.Label1.Text = "Sanitarium Announcement  1900"
            Case "SF"
                Form1.Label1.Text = "Southern Field Echo  1909,10"
            Case "SS"
                Form1.Label1.Text = "Sabbath School Worker  1885-1909"
            Case "SW"
                Form1.Label1.Text = "Southern Review/Watchman  1899-1914"
            Case "TI"
                Form1.Label1.Text = "Field Tidings  1910"
            Case "TM"
                Form1.Label1.Text = "True Missionary  1874"
            Case "VI"
                Form1.Label1.Text = "Columbia Union Visitor  1912"
            Case "WB"
                Form1.Label1.Text = "Worker's Bulletin  1902"
            Case "WI"
                Form1.Label1.Text = "West Indian Messenger  1912"
            Case "WM"
                Form1.Label1.Text = "West Michigan Herald  1902,04"
            Case "WR"
                Form1.Label1.Text = "Wisconsin Reporter  1909"
            Case "YI"
                Form1.Label1.Text = "Youth's Instructor  1852-1914"
            Case "LM"
                Form1.Label1.Text = "Letters & Manuscripts  1844-1915"

        End Select

        ' The title is kept while Label1 shows progress messages, and is restored once loading
        ' finishes.
        bookname = Form1.Label1.Text

        Form1.Label1.Text = "Loading Data..."
        Form1.Label1.Refresh()

        sw.Restart()

        KjvMode = False
        ' Extract lines from Sop book into Rtf1.text
        If LTmode Then
            'Extract just the first findtextchunk found.
            If Form1.LV2.Visible Then
                ' The chunk starts right after the "]" and CR that close the paragraph before
                ' curpar, and is at most 2,000,000 characters long.
                curary = InStr(LTtext, curpar)
                endar = InStrRev(LTtext, "]" & vbCr, curary) 'find start of paragraph
                bkstr = LTtext.Substring(endar, Math.Min(2000000, LTtext.Length - endar))
                lmf = endar
                endar = InStrRev(LTtext, "]" & vbCr, -1)  'find end
                lmt = lmf + endar
            Else
                ' When opened directly, only the first 2,000,000 characters (or the whole text when
                ' shorter) are used, cut back to the last paragraph end inside them.
                bkstr = LTtext.Substring(0, Math.Min(2000000, LTtext.Length))
                lmf = 0
                ' The cut keeps everything through the closing bracket of the last whole
                ' paragraph. CR breaks then become \par plus a four-space indent.
                endar = InStrRev(bkstr, "]" & vbCr, -1)
                bkstr = bkstr.Substring(0, endar)
                bkstr = bkstr.Replace(vbCr, "\par" & vbCr & "    ")
            End If
        End If

        ' Same extraction as for the Letters text, applied to the Manuscripts text.
        If MSmode Then
            If Form1.LV2.Visible Then
                curary = InStr(MStext, curpar)
                endar = InStrRev(MStext, "]" & vbCr, curary)
                bkstr = MStext.Substring(endar, Math.Min(2000000, MStext.Length - endar))
                lmf = endar
                endar = InStrRev(MStext, "]" & vbCr, bkstr.Length)
                lmt = lmf + endar
            Else
                bkstr = MStext.Substring(0, Math.Min(2000000, MStext.Length))
                lmf = 0
                endar = InStrRev(bkstr, "]" & vbCr, bkstr.Length)
                bkstr = bkstr.Substring(0, endar)
                bkstr = bkstr.Replace(vbCr, "\par" & vbCr & "    ")
            End If
        End If

        If RHmode Or STmode Then
            If Form1.LV2.Visible Then
                ' The selected row's text is its id.
                bookname = Form1.LV2.SelectedItems(0).SubItems(0).Text

                curary = InStr(bkstr, bookname)
                endar = InStrRev(bkstr, "]" & vbCr, curary)
                lmt = InStrRev(bkstr, "]" & vbCr, bkstr.Length)
                ' A chunk is at most 2,000,000 characters, or what remains of the periodical text
                ' when shorter.
                If bkstr.Length - endar < 2000000 Then
                    curary = bkstr.Length - endar
                Else
                    curary = 2000000
                End If
                bkstr = bkstr.Substring(endar, curary)
                lmf = endar
                lmt = lmf + lmt
            Else
                bkstr = bkstr.Substring(0, Math.Min(2000000, bkstr.Length))
                lmf = 0
                endar = InStrRev(bkstr, "]" & vbCr, bkstr.Length)
                bkstr = bkstr.Substring(0, endar)
                bkstr = bkstr.Replace(vbCr, "\par" & vbCr & "    ")
            End If
        End If

        ' TC and SP open their first volume. The span runs from "[bk]" up to just before
        ' "[bkend]", or to the end of SopText for the last book. Example: "[DA]" at 0-based 100
        ' and "[ED]" at 5000 give Substring(100, 4900).
        If SopMode Then
            If bk = "TC" Then
                bk = "1T"
                bkend = "2T"
            End If
            If bk = "SP" Then
                bk = "1SP"
                bkend = "2SP"
            End If


            curary = InStr(SopText, "[" & bk & "]") - 1   'Find book string
            endar = InStr(curary + 1, SopText, "[" & bkend & "]")   'Find end of book string
            If endar = 0 Then
                endar = SopText.Length  'Last book or testimony volume
            End If
            bkstr = SopText.Substring(curary, endar - curary - 1)
        End If

        Form1.Label1.Text = "Formatting..."
        Form1.Label1.Refresh()
        ' LF breaks are converted before <R> markers, so the \par and LF produced for <R> do not
        ' gain the four-space indent.
        bkstr = bkstr.Replace(vbLf, "\par" & vbLf & "    ")
        bkstr = bkstr.Replace("<R>", "\par" & vbLf)

        Form1.RTF1.Rtf = Header & bkstr

        ' Positions taken from the control's plain text match the character offsets Highlights
        ' uses for its selections.
        RtfText = Form1.RTF1.Text

        ' Following three lines set state so that highlights will load.
        pt = bk
        lastpt = bk
        KjvMode = False

        Form1.Label1.Text = "Highlighting..."
        Form1.Label1.Refresh()

        Call Highlights()

        sw.Stop()

        ' Label2 shows how long extraction, formatting and highlighting took.
        Form1.Label2.Text = bk & " Load" & vbCrLf & sw.ElapsedMilliseconds / 1000 & " sec"
        Form1.Label2.Visible = True
        Form1.Label2.Refresh()
        Form1.Label1.Text = bookname
        Form1.Label1.Refresh()

        ' Only when loading from the table of contents are the group boxes closed and the text
        ' shown from its top.
        If visstate Then

            Form1.RTF1.Visible = True
            Form1.RTF1.Select(0, 0)
            Form1.RTF1.ScrollToCaret()
            Form1.GroupBox1.Visible = False
            Form1.GroupBox3.Visible = False
            Form1.DoLayout()
            Form1.ShowButtons()
        End If
        Form1.RTF1.Focus()

    End Sub

    Public Sub LoadKjv(bk)
        ' Loads looked up KJV book to Rtf1.Text
        'and finds first highlight if any exist.

        Dim sw As New Stopwatch
        Dim curary As Integer   'Find book stringary
        Dim endar As Integer    'Find end of book stringary
        Dim nextbk As String    'Start of the following book
        ' Three-letter codes in canonical order, closed by ZZZ. InStr of " " & code gives the
        ' 1-based position of the space, so Substring(curary, 3) is the code and Substring(curary
        ' + 4, 3) the next book. Example: " Gen Exo" yields "Gen" and "Exo".
        Dim kjvBks As String = " Gen Exo Lev Num Deu Jos Jdg Rth 1Sa 2Sa 1Ki 2Ki 1Ch 2Ch Ezr Neh Est Job Psa Pro Ecc " &
            "Sos Isa Jer Lam Eze Dan Hos Joe Amo Oba Jon Mic Nah Hab Zep Hag Zec Mal " &
            "Mat Mar Luk Joh Act Rom 1Co 2Co Gal Eph Php Col 1Th 2Th 1Ti 2Ti Tit Phm Heb Jam 1Pe 2Pe 1Jn 2Jn 3Jn Jud Rev ZZZ"
        ' Display names. Entries written as "Code-Name" carry the code in front because the name
        ' does not start with it, and the dots in a name are shown as they are.
        Dim kjsymb As String = " Genesis Exodus Leviticus Numbers Deuteronomy Joshua Jdg-Judges Rth-Ruth 1Samuel 2Samuel 1Kings 2Kings" &
            " 1Chronicles 2Chronicles Ezra Nehemiah Esther Job Psalms Proverbs Ecclesiastes Sos-Song.of.Solomon Isaiah Jeremiah Lamentations" &
            " Ezekiel Daniel Hosea Joel Amos Obadiah Jonah Micah Nahum Habakkuk Zephaniah Haggai Zechariah Malachi Matthew Mark Luke John Acts" &
            " Romans 1Corinthians 2Corinthians Galatians Ephesians Php-Philippians Colossians 1Thessalonians 2Thessalonians 1Timothy 2Timothy" &
            " Titus Phm-Philemon Hebrews James 1Peter 2Peter 1Jn-1John 2Jn-2John 3Jn-3John Jude Revelation ZZZ"

        Dim visstate As Boolean
        Dim kjstr As String = ""

        visstate = Form1.GroupBox1.Visible   'Preserve Form2 toc state.

        ' The case-insensitive match turns "gen" into "Gen". An unknown code falls back to the
        ' first three characters of the current title.
        curary = InStr(kjvBks, " " & bk.substring(0, 3), vbTextCompare)
        If curary = 0 Then
            'Show KJV All books
            bk = Form1.Label1.Text.Substring(0, 3)      'Current book
            curary = InStr(kjvBks, " " & bk.substring(0, 3), vbTextCompare)
        Else
            bk = kjvBks.Substring(curary, 3)
        End If

        ' The text is rebuilt only for a different book or an empty control.
        If bk <> lastpt OrElse Form1.RTF1.Text = "" Then
            Form1.RTF1.Visible = False
            Form1.GroupBox1.Visible = False
            biblebook = bk

            ' Example: after Gen, kjvend becomes "Exo 1:1|". After the last book it becomes
            ' "ZZZ|".
            nextbk = kjvBks.Substring((curary + 4), 3) & " 1:1|"
            If nextbk = "ZZZ 1:1|" Then nextbk = "ZZZ|"
            kjvend = nextbk

            sw.Restart()

            If (KjvMode) Then
                'for search replace \par with crlf
                ' All other display uses tags so no \par
                If Strongs Then
                    ' The Strongs text starts at "<book> <chapter>", or at position 1 when that is
                    ' not found, and ends at the next book's "1:1|". Parentheses switch to \fs12
                    ' and back to \fs28, which are RTF half-point font sizes.
                    curary = InStr(StrongText, bk & " " & biblechap)
                    If curary = 0 Then curary = 1
                    kjstr = kjvend.Substring(0, kjvend.Length - 1)
                    endar = InStr(curary, StrongText, kjstr & "|")

                    If nextbk = "ZZZ]" Then
                        kjstr = StrongText.Substring(curary - 1)
                    Else
                        kjstr = StrongText.Substring(curary - 1, endar - curary)
                    End If
                    kjstr = kjstr.Replace("(", "\fs12(")
                    kjstr = kjstr.Replace(")", ")\fs28")
                Else

                    ' The plain text runs from the book's first verse id to just before the next
                    ' book's. For the last book it runs to the end of the string less its final
                    ' six characters.
                    curary = InStr(kjvText, bk & " 1:1|") - 1
                    endar = InStr(curary + 1, kjvText, kjvend)

                    If nextbk = "ZZZ|" Then
                        kjstr = kjvText.Substring(curary, kjvText.Length - curary - 6)
                    Else
                        kjstr = kjvText.Substring(curary, endar - curary - 1)
                    End If
                End If
            End If

            '-------------------------------------


            If Linear Then
                ' Interlinear text marks each book with "~" followed by the code.
                curary = InStr(LinearText, "~" & bk) - 1
                kjstr = nextbk.Substring(0, nextbk.Length - 1)
                endar = InStr(curary, LinearText, kjstr)

                If nextbk = "ZZZ]" Then
                    kjstr = LinearText.Substring(curary)
                Else
                    kjstr = LinearText.Substring(curary, endar - curary - 1)
                End If
            End If

            ' Removing "<code> " leaves each line starting with "chapter:verse|". FindRef and
            ' Highlights search for ids in that form.
            kjstr = kjstr.Replace(bk & " ", "")
            kjstr = kjstr.Replace(vbCr, "\par" & vbCr)
            kjstr = kjstr.Replace("<R>", "\par" & vbCr)
            Form1.RTF1.Rtf = Header & kjstr

            ' Example: for "Jdg", curary is the 1-based position of "J" and the "-" sits at curary
            ' + 3, so the name starts after it and "Judges" is shown. For "Gen" there is no hyphen
            ' there, so "Genesis" runs to the next space.
            curary = InStr(kjsymb, " " & bk) + 1
            endar = InStr(curary, kjsymb, "-")
            If endar = curary + 3 Then
                curary = endar + 1
            End If
            endar = InStr(curary, kjsymb, " ")
            kjstr = kjsymb.Substring(curary - 1, endar - curary)
            If Allbible Then kjstr = "King James Version: " & kjstr
            Form1.Label1.Text = kjstr   'KJV Symbol for display only
            Form1.Label1.Refresh()

            pt = bk

            ' Following two lines set state so that highlights will load.
            lastpt = "   "
            SopMode = False
            KjvMode = True
            sw.Restart()
            Highlights()
            sw.Stop()
            ' Highlight time is shown only when it took over a second. The stopwatch was restarted
            ' before highlighting, so the later "Loaded" time covers only highlighting and
            ' scrolling.
            If sw.ElapsedMilliseconds > 1000 Then
                Form1.Label2.Text = "Highlighted" & vbCrLf & sw.ElapsedMilliseconds / 1000 & " sec"
                Form1.Label2.Visible = True
                Form1.Label2.Refresh()
            End If
            ' Empty string biblechap when returning to Kjv book
            If biblechap Is Nothing Then
                biblechap = "1:1|"
            End If


            ' Find returns -1 when the text is absent, and the caret then stays where it was. The
            ' default "1:1|" selects the book's first verse.
            curary = Form1.RTF1.Find(biblechap)
            If curary > -1 Then Form1.RTF1.Select(curary, 0)

            Form1.RTF1.ScrollToCaret()
            Form1.RTF3.Text = ""                    'Clear previous note
            Form1.RTF3.Visible = False
            Form1.Panel1.Visible = False
            Form1.DoLayout()


            sw.Stop()
            Form1.Label2.Text = bk & " Loaded" & vbCrLf & sw.ElapsedMilliseconds / 1000 & " sec"
            Form1.Label2.Visible = True
            Form1.Label2.Refresh()
            Form1.ShowButtons()
            Form1.Button168.Visible = True
            Form1.Button173.Visible = True
            Form1.Button76.Visible = False

            ' A load started from the table of contents shows the text from its top.
            If visstate Then
                ' Turn off after search select
                Form1.RTF1.Select(0, 0)
                Form1.RTF1.Visible = True
            End If
            Form1.RTF1.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Reads the index file for the current book, makes sure it ends with a "ZZ]" line, and takes
    ''' the slice for the displayed range. For each id line holding ";" it finds the paragraph in
    ''' RTF1 and paints "start,length,colour;" entries as background colours, marking a trailing
    ''' "NT;" note in BurlyWood and recording it in NoteMarks.
    ''' </summary>
    Public Sub Highlights()

        Dim segndx As String = ""
        Dim vsid As String = ""
        Dim paraid As String = ""
        Dim itxt As String
        Dim lastparid As String = ""
        Dim fndx As String = ""
        Dim sndx As String = ""
        Dim ndx As String = ""
        Dim curndx As String = ""
        Dim curary As Integer
        Dim endar As Integer
        Dim cpos As Integer
        Dim startpos As Integer
        Dim saved As Integer
        Dim curpt As String
        Dim sp As Integer
        Dim rtfVisible As Boolean

        ' RTF1 is hidden while hundreds of selections change and is restored once the loop is
        ' done.
        rtfVisible = Form1.RTF1.Visible
        Form1.RTF1.Visible = False

        ' Earlier highlights are wiped by painting the whole text white before the current entries
        ' are applied.
        Form1.RTF1.SelectAll()
        Form1.RTF1.SelectionBackColor = Color.White
        Form1.RTF1.DeselectAll()
        NoteMarks.Clear()
        itxt = Form1.RTF1.Text   'all in rtftext
        If itxt = "" Then Exit Sub

        ' Highlight search text in Rtf1.
        If KjvMode Then
            curpt = "KJ"   'Current point in Book
            cpos = 11
        Else
            curpt = pt
            cpos = 5
        End If

        ' Get index file name
        segndx = Form1.GetIndex(curpt)

        Try

            ' The index is read whole from StartupPath\indexPath\<name>.oat. A file that cannot be
            ' read produces a message and no painting.
            Dim objReader As New System.IO.StreamReader(System.Windows.Forms.Application.StartupPath & "\" & indexPath & "\" & segndx & ".oat")
            ndx = objReader.ReadToEnd
            objReader.Close()
        Catch ex As System.Exception
            MsgBox(segndx & ".oat file missing in current index folder")
            Exit Sub
        End Try

        ' Without a terminator, the file is cut after the line holding its last "]", "ZZ]" is
        ' appended, and the file is written back. Anything after that line is dropped.
        curary = InStr(ndx, "ZZ]")
        If curary = 0 Then
            'Add "ZZ]" at end of index package
            curary = InStrRev(ndx, "]")
            curary = InStr(curary, ndx, vbCrLf)
            ndx = ndx.Substring(0, curary - 1) & vbCrLf & "ZZ]"

            Dim objWriter As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(System.Windows.Forms.Application.StartupPath & "\" & indexPath & "\" & segndx & ".oat", False)
            objWriter.Write(ndx)
            objWriter.Close()

        Else
            fndx = "ZZ]"
        End If

        If KjvMode Then
            ' Find the first verse of the book and the last verse displayed to
            ' decide which part of the index to use.
            sndx = biblebook & "1:1]"
            curary = InStr(ndx, sndx, vbTextCompare) - 1

            ' A book with no id in the index shows an "Index" link instead of highlights.
            Form1.LinkLabel1.Visible = False
            If curary < 0 Then
                Form1.LinkLabel1.Text = "Index"
                Form1.LinkLabel1.Visible = True
                Exit Sub
            End If

            '-----------------------vs formodel index------------
            cpos = 1
            While cpos < 1000
                cpos = InStr(cpos, ndx, ";")
                If cpos = 0 Then Exit While
                endar = InStr(cpos, ndx, ",")
                If endar = 0 Then Exit While
                segndx = ndx.Substring(cpos - 2, 8)

                If (endar - cpos = 5) Then
                    Form1.LinkLabel1.Text = "Index2"
                    Form1.LinkLabel1.Visible = True
                    Exit Sub
                End If
                cpos = endar + 2
            End While

            '--------------------------------------

            sndx = kjvend.Substring(0, kjvend.Length - 1) & "]"
            fndx = sndx.Replace(" ", "")
            If fndx = "ZZZ]" Then fndx = "ZZ]"

            endar = InStr(ndx, fndx, vbTextCompare) - 1
            If endar < 0 Then
                endar = curary + 3
            End If

            curndx = ndx.Substring(curary, endar - curary)

        End If 'Kjv End

        ' SoP paints from the whole index, because each id is searched for in the displayed text.
        If SopMode Then
            curndx = ndx  'All ids displayed for each SoP select
        End If

        RtfText = itxt
        sp = 1
        ' The first "|" on each line is coloured white so verse ids read as plain numbers. The
        ' scan then jumps to the next LF.
        If KjvMode Or Strongs Then

            While sp > 0
                'Hide all Kjv id tags
                endar = InStr(sp, itxt, "|") - 1
                If endar < 0 Then Exit While
                Form1.RTF1.SelectionStart = endar
                Form1.RTF1.SelectionLength = 1
                Form1.RTF1.SelectionColor = Color.White
                sp = InStr(endar, itxt, vbLf)
            End While
        End If

        If Not (Strongs) Then

            'first parid in view
            If LTmode Or MSmode Or RHmode Or STmode Then
                paraid = GetSopParid(10)
                searching = True
                lastparid = GetSopParid(itxt.Length - 20)
                curary = InStr(ndx, paraid) - 1
                endar = InStr(lastparid, "]")
                lastparid = lastparid.Substring(0, endar)
                endar = InStr(ndx, lastparid)
                sp = InStr(endar, ndx, vbCrLf)

                ' If the last id's line ends before the first id begins, there is nothing to
                ' paint.
                If sp < curary Then
                    Exit Sub
                End If
                curndx = ndx.Substring(curary, sp - curary)

                If RHmode Or STmode Then
                    ' lastparid is cut down to the part compared at the end of each loop. The
                    ' comparison is between strings, so it runs character by character, not
                    ' numerically.
                    lastparid = lastparid.Substring(2, 4)
                Else
                    ' Example: an id "ab-123.4]" keeps "123", the part between the hyphen and the
                    ' dot, as the string the loop compares against.
                    curary = InStr(lastparid, "-")
                    endar = InStr(curary, lastparid, ".")
                    lastparid = lastparid.Substring(curary, endar - curary - 1)
                End If
            End If

            ' Each pass finds the next ";", backs up to the CRLF that starts its line, and takes
            ' that whole line. The first line has no leading CRLF, so its start becomes 0.
            sp = 1     'First search text id
            startpos = 1   'id start position
            While sp > 0

                saved = InStr(sp, curndx, ";")
                If saved = 0 Then Exit While
                saved = InStrRev(curndx, vbCrLf, saved)
                If saved = 0 Then saved = 1
                sp = InStr(saved + 1, curndx, vbCrLf)
                If sp = 0 Then Exit While
                If saved = 1 Then saved = 0
                segndx = curndx.Substring(saved, sp - saved - 1)

                If segndx = "" Then Exit While

                'Remove line feeds for processing
                segndx = segndx.Replace(vbLf, "")

                ' The id runs through the first "]", with spaces removed so it matches the compact
                ' index form.
                curary = InStr(segndx, "]")
                paraid = segndx.Substring(0, curary)

                paraid = paraid.Replace(" ", "")

                ' KJV stops at the next book's id or a blank id. "Gen3:16]" becomes "3:16|", which
                ' is searched from the end of the previous painted paragraph so matches move
                ' forward through the text.
                If KjvMode Then
                    If paraid = fndx Or paraid = "" Then Exit While
                    vsid = paraid.Substring(3, paraid.Length - 1 - 3) & "|"
                    cpos = InStr(startpos, itxt, vsid)
                    If cpos = 0 OrElse paraid.Substring(0, 3) = kjvend.Substring(0, 3) Then Exit While
                    GetKjvParid(cpos, False)
                    cpos = fpt
                    If cpos = 0 Then cpos = 2
                Else
                    'SoP
                    curpar = paraid.Substring(0, 2) & paraid.Substring(2)
                    cpos = InStr(itxt, curpar, vbTextCompare)

                    ' GetSopParid sets start of current para as fpt and end as cpt
                    GetSopParid(cpos)

                    If curpt = "SG" Then
                        curpt = paraid.Substring(0, 3)
                        GetSopParid(startpos)
                    End If

                    If fpt < 10 Then
                        cpos = fpt + 1
                    Else
                        cpos = fpt - 1
                    End If
                End If

                ' Offsets above 10 get two added here. Stored starts above 2 lose two further
                ' down, so both adjustments apply to most entries.
                If cpos > 10 Then cpos = cpos + 2
                ' The next id is searched after this paragraph's end.
                startpos = cpt
                If curary < segndx.Length Then
                    segndx = segndx.Substring(curary)
                    While segndx.Length > 2

                        ' Notes come last on an id line, so painting stops at "NT;". A note with
                        ' text marks the id itself, starting at the line break in KJV or two
                        ' characters before the id in SoP.
                        If segndx.Substring(0, 3) = "NT;" Then    'Note marker
                            If KjvMode Then
                                curary = InStrRev(itxt, vbLf, cpos + 1)     'last para break
                                Form1.RTF1.SelectionStart = curary
                            Else
                                endar = InStr(cpos, itxt, paraid)
                                If endar = 0 Then Exit While
                                Form1.RTF1.SelectionStart = endar - 2
                            End If
                            If segndx.Length > 4 Then
                                If KjvMode Then
                                    Form1.RTF1.SelectionLength = paraid.Length - 4
                                Else
                                    Form1.RTF1.SelectionLength = paraid.Length + 1
                                End If
                                Form1.RTF1.SelectionBackColor = Color.BurlyWood
                                NoteMarks.Add(Tuple.Create(Form1.RTF1.SelectionStart, Form1.RTF1.SelectionLength))
                            End If
                            Exit While
                        End If

                        ' An entry needs a comma, and a "NT:" with a colon anywhere on the rest of
                        ' the line ends the entries.
                        endar = InStr(segndx, ",")
                        If Not (endar > 0 And InStr(segndx, "NT:") = 0) Then Exit While

                        'Highlight entries are start,length,color;
                        Form1.RTF1.SelectionStart = cpos + Convert.ToInt32(segndx.Substring(0, endar - 1))
                        If Convert.ToInt32(segndx.Substring(0, endar - 1)) > 2 Then
                            Form1.RTF1.SelectionStart -= 2
                        End If

                        segndx = segndx.Substring(endar)

                        curary = InStr(segndx, ",")
                        Form1.RTF1.SelectionLength = Convert.ToInt32(segndx.Substring(0, curary - 1))

                        segndx = segndx.Substring(curary)
                        curary = InStr(segndx, ";")
                        ' Get highlight color
                        Dim hcolor As String = segndx.Substring(0, curary - 1)

                        ' An unknown colour letter leaves the selection white from the earlier
                        ' reset.
                        Select Case hcolor

                            Case "Y"
                                Form1.RTF1.SelectionBackColor = Color.Yellow
                            Case "G"
                                Form1.RTF1.SelectionBackColor = Color.Chartreuse
                            Case "B"
                                Form1.RTF1.SelectionBackColor = Color.Cyan
                            Case "P"
                                Form1.RTF1.SelectionBackColor = Color.LightPink
                        End Select

                        segndx = segndx.Substring(curary)
                    End While
                End If

                ' LT and MS stop when the id's number part passes the last id in view. The
                ' comparison is between strings, not numbers.
                If LTmode Or MSmode Then
                    curary = InStr(paraid, "-")
                    If curary <> 0 Then
                        endar = InStr(curary, paraid, ".")
                        paraid = paraid.Substring(curary, endar - curary - 1)
                    End If
                    If paraid > lastparid Then Exit While
                End If

                saved = sp

            End While
            ' searching is cleared so later GetSopParid calls read the loaded text again.
            searching = False
            Form1.RTF1.Visible = rtfVisible

        End If   'Not Strongs

    End Sub 'Highlights

    ''' <summary>
    ''' Opens a reference such as "Gen 3:16", an Lt/Ms/RH/ST id or a SoP id. It chooses the mode
    ''' from the text, loads or reuses the book, moves the caret to the paragraph, repaints
    ''' highlights when the book changed, and marks the search term in plum.
    ''' </summary>
    Public Sub FindRef(str As String)

        ' Used for all searches and for notes
        Dim vpt As Integer   'Position of the chapter colon in a reference
        Dim refpos As Integer   'position of reference in text
        Dim hitpos As Integer
        Dim tstr As String
        Dim term2 As String = ""
        Dim samebook As Boolean = False
        Dim buflen As Integer
        Dim prevpos As Integer

        If str = "" Then
            Return
        End If

        SopMode = False
        KjvMode = False
        LTmode = False
        MSmode = False
        RHmode = False
        STmode = False

        ' extract the bible reference
        vpt = InStr(str, ":")
        ' The colon position is taken before spaces are removed. Example: "Gen 3:16" has its colon
        ' at 6, becomes "Gen3:16", and Substring(3, 2) gives "3:", so biblechap is "3:1|", the
        ' chapter's first verse.
        If vpt > 0 Then
            KjvMode = True
            str = str.Replace(" ", "")  'Tooltip can use search or ref view also
            biblechap = str.substring(3, vpt - 4) & "1|"
        End If

        If str.substring(0, 2) = "Lt" Then LTmode = True
        If str.substring(0, 2) = "Ms" Then MSmode = True
        If str.substring(0, 2) = "RH" Then RHmode = True
        If str.substring(0, 2) = "ST" Then STmode = True
        ' Anything without a colon or one of the four prefixes is treated as a SoP id.
        If KjvMode = False And LTmode = False And MSmode = False And RHmode = False And STmode = False Then SopMode = True

        If Linear Then
            ' The spaces are gone from str by now, so the colon is found again and the book code
            ' is set apart from the chapter as Interlinear expects, "Gen 3:16|".
            vpt = InStr(str, ":")
            ' After building the chapter page, the verse part is typed into the browser's find box
            ' by Ctrl+F and a paste, which replaces the clipboard contents.
            Interlinear(str.substring(0, 3) & " " & str.substring(3))
            tstr = str.substring(vpt).Trim
            If tstr.Length > 0 Then
                Form1.Web.Focus()
                SendKeys.Send("^f")
                Clipboard.SetText(tstr)
                SendKeys.Send("^v")
            End If

            Exit Sub
        End If

        ' RTF1 stays hidden during loading and painting and is shown once the caret is placed.
        Form1.RTF1.Visible = False
        If (KjvMode) Then
            ' chapter needs to be followed by a | delimiter.
            str = str.Replace(" ", "")
            str = str.Replace("]", "")
            ' With the result list open and a Bible book last shown (lastpt of three characters),
            ' the same book is reused and samebook skips repainting highlights.
            If Form1.LV2.Visible And lastpt.Length = 3 Then 'Last ToolTip query
                If lastpt.Substring(0, 3) <> str.Substring(0, 3) Then  'if book change
                    LoadKjv(str.Substring(0, 3))  'Load full book text with all paraids for search and highlight
                    lastpt = str.Substring(0, 3)
                    samebook = False
                Else
                    samebook = True
                End If
                ' FindText clears RtfText before opening the first result, so the first result
                ' always reloads the book.
                If RtfText = "" Then
                    LoadKjv(str.Substring(0, 3))
                    samebook = False
                End If
            Else
                LoadKjv(str.Substring(0, 3))
                samebook = False
            End If

            ' Book prefixes were removed on load, so "3:16" is searched case-insensitively in the
            ' plain text. GetKjvParid then sets fpt to that line's start.
            tstr = str.Substring(3)
            RtfText = Form1.RTF1.Text
            refpos = InStr(RtfText, tstr, vbTextCompare)
            curpar = GetKjvParid(refpos, False)

        Else  ' Sop and other modes

            ' If list from search then reload full text else optimize clicks on same book
            If Form1.LV2.Visible Or Form1.RTF4.Visible Or Form1.RTHistory.Visible Then
                If LTmode Or MSmode Or RHmode Or STmode Then
                    Call LoadChunk(str)
                ElseIf SopMode Then
                    samebook = False
                    pt = str.Substring(0, 3)
                    ' An id starting with a digit or space uses a three-character code when its
                    ' second character is "S", as in "1SP", and a two-character code otherwise.
                    ' Ids starting with a letter use two characters.
                    If InStr(" 123456789", pt.Substring(0, 1)) > 0 Then
                        If pt.Substring(1, 1) = "S" Then
                            If (lastpt = pt) Then samebook = True
                        Else
                            pt = str.Substring(0, 2)
                            If (lastpt.Substring(0, 2) = pt) Then samebook = True
                        End If
                        If samebook = False Or (samebook And RtfText = "") Then
                            'Search or bookmark from a different SoP book
                            Call LoadSop(pt)
                            lastpt = pt
                            samebook = False
                        End If
                    Else
                        ' Book code
                        pt = str.Substring(0, 2)
                        samebook = True
                        If lastpt.Substring(0, 2) <> pt Or RtfText = "" Then
                            samebook = False
                            Call LoadSop(pt)
                        End If
                    End If
                End If
            End If

            tstr = str
            'Remove spaces
            term2 = term2.Replace(" ", "")
            If RtfText = "" Then
                RtfText = Form1.RTF1.Text
            End If
            ' Allmode is cleared so GetSopParid works on RtfText. The resulting fpt becomes the
            ' paragraph start the view scrolls to.
            refpos = InStr(RtfText, tstr, vbTextCompare)
            Allmode = False
            curpar = GetSopParid(refpos - 12)
        End If 'end Sop and other modes

        ' Highlights moves fpt through the paragraph helpers, so the start position is saved and
        ' put back afterwards.
        prevpos = fpt
        'load full text and set start of search para
        If Not samebook Then
            Call Highlights()
        End If

        'Make found line visible
        Form1.RTF1.Select(prevpos, 0)
        Form1.RTF1.ScrollToCaret()
        Form1.RTF1.Visible = True
        fpt = prevpos
        ' Terms are searched from just past the paragraph start. InStr is 1-based, so one is taken
        ' off for SelectionStart. For two terms, both first occurrences are painted.
        If HITsrch <> "" Then
            If multi Then   'words seperated by comma
                tstr = srch(0)
                term2 = srch(1)

                hitpos = InStr(fpt + 1, RtfText, tstr, vbTextCompare)
                If (hitpos > 0) Then
                    Form1.RTF1.SelectionStart = hitpos - 1
                    Form1.RTF1.SelectionLength = tstr.Length
                    Form1.RTF1.SelectionBackColor = Color.Plum
                End If

                hitpos = InStr(fpt + 1, RtfText, term2, vbTextCompare)
                If (hitpos > 0) Then
                    Form1.RTF1.SelectionStart = hitpos - 1
                    Form1.RTF1.SelectionLength = term2.Length
                    Form1.RTF1.SelectionBackColor = Color.Plum
                End If

            Else
                hitpos = InStr(fpt + 1, RtfText, HITsrch, vbTextCompare)
                If hitpos = 0 Then
                    buflen = 5000
                    If fpt + 5000 <= RtfText.Length Then
                        '5000 length search buffer
                        Exit Sub
                    End If
                    buflen = RtfText.Length - fpt
                    Exit Sub  'Needs to be re-thought
                End If

                Form1.RTF1.SelectionStart = hitpos - 1   'plum selection box
                Form1.RTF1.SelectionLength = HITsrch.Length
                Form1.RTF1.SelectionBackColor = Color.Plum
            End If
        End If


        If (BMS) Then
            Form1.RTF3.Text = ""               'clear previous note
            Form1.RTF3.Visible = False
            Form1.Panel1.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Puts a window of the LT, MS, RH or ST text around the reference into RTF1. It starts at the
    ''' paragraph about 20,000 characters before the reference and ends at the paragraph about
    ''' 40,000 characters after that start's paragraph end. RtfText is reloaded from the control so
    ''' offsets match the display.
    ''' </summary>
    Public Sub LoadChunk(str As String)

        Dim casestr As String = str.Substring(0, 2)
        'the selected LT or MS

        Dim pos As Integer
        Dim itmp As Integer
        pt = casestr
        ' seek up to 20000 positions before the reference

        If LTmode = True Then pos = InStr(LTtext, str)

        If MSmode = True Then pos = InStr(MStext, str)

        If RHmode = True Then pos = InStr(RHtext, str)
        If STmode = True Then pos = InStr(STtext, str)
        ' Example: a reference at 150,000 starts the window at the paragraph holding 130,000. One
        ' at 8,000 starts it at position 5.
        If pos > 20000 Then
            itmp = pos - 20000
        Else
            itmp = 5
        End If

        ' searching makes GetSopParid read the full corpus string here, and it is switched off
        ' again once the window is cut.
        searching = True  'To acomodate paraid search with id lt tags
        curpar = GetSopParid(itmp) 'id of current or preceding line
        itmp = fpt
        ' When 40,000 past the first paragraph's end lies beyond the text, the window runs to the
        ' end. Otherwise it ends at the paragraph that holds that position.
        pos = cpt + 40000  'next 40000 characters
        If RHmode = True Or STmode = True Then
            If RHmode = True Then
                If pos > RHtext.Length Then
                    cpt = RHtext.Length
                Else
                    GetSopParid(pos)
                End If
                ' The slice starts just after the bracket that ends the previous paragraph and
                ' runs through the bracket that closes the last one.
                RtfText = RHtext.Substring(itmp, cpt - itmp)
                lastpt = "RH"
            Else
                If pos > STtext.Length Then
                    cpt = STtext.Length
                Else
                    GetSopParid(pos)
                End If
                RtfText = STtext.Substring(itmp, cpt - itmp)
                lastpt = "ST"
            End If
        Else
            If LTmode = True Then
                If pos > LTtext.Length Then
                    cpt = LTtext.Length
                Else
                    GetSopParid(pos)
                End If
                RtfText = LTtext.Substring(itmp, cpt - itmp)
                lastpt = "LT"
            Else
                If pos > MStext.Length Then
                    cpt = MStext.Length
                Else
                    GetSopParid(pos)
                End If
                RtfText = MStext.Substring(itmp, cpt - itmp)
                lastpt = "MS"
            End If
        End If

        searching = False
        ' CR breaks become \par, LF and an indent, and <R> becomes a bare break. RtfText is read
        ' back from the control without RTF codes.
        RtfText = RtfText.Replace(vbCr, "\par" & vbLf & "    ")
        RtfText = RtfText.Replace("<R>", "\par" & vbLf)
        Form1.RTF1.Rtf = Header & RtfText
        RtfText = Form1.RTF1.Text


    End Sub

    '----------------------------------------------------------------------
    '                             Utilities
    '-----------------------------------------------------------------------

    Public Function GetPt(f As Integer) As String

        Dim curary As Integer
        ' Returns the two characters after the nearest "[" that precedes the first line break at
        ' or after f, and also stores them in pt. In KJV mode it takes the three characters after
        ' the last CR before f.
        If SopMode Then
            curary = InStr(f, SopText, vbLf)
            If curary = 0 Then curary = InStr(f, SopText, vbCr)
            curary = InStrRev(SopText, "[", curary)
            pt = SopText.Substring(curary, 2)
            Return pt
        End If

        If LTmode Then
            curary = InStr(f, LTtext, vbCr)
            If curary = 0 Then curary = InStr(f, LTtext, vbLf)
            curary = InStrRev(LTtext, "[", curary)
            pt = LTtext.Substring(curary, 2)
            Return pt
        End If

        If MSmode Then
            curary = InStr(f, MStext, vbCr)
            If curary = 0 Then curary = InStr(f, MStext, vbLf)
            curary = InStrRev(MStext, "[", curary)
            pt = MStext.Substring(curary, 2)
            Return pt
        End If

        If RHmode Then
            curary = InStr(f, RHtext, vbCr)
            If curary = 0 Then curary = InStr(f, RHtext, vbLf)
            curary = InStrRev(RHtext, "[", curary)
            pt = RHtext.Substring(curary, 2)
            Return pt
        End If

        If STmode Then
            curary = InStr(f, STtext, vbLf)
            If curary = 0 Then curary = InStr(f, STtext, vbCr)
            curary = InStrRev(STtext, "[", curary)
            pt = STtext.Substring(curary, 2)
            Return pt
        End If

        If KjvMode Then
            curary = InStrRev(kjvText, vbCr, f)
            pt = kjvText.Substring(curary, 3)
        End If

        Return pt

    End Function

    Public Function GetSopParid(f As Integer) As String
        ' Sets fpt to the start and cpt to the end of the paragraph at f
        ' and returns its id.

        Dim parid As String = Nothing
        ' Positions below 5 are raised to 5 before both searches.
        Dim startpt As Integer = f

        If f < 5 Then
            f = 5
            startpt = 5
        End If

        ' Each paragraph ends with its "[id]" followed by a break, LF in SopText and CR in the
        ' other corpora. Example: in "alpha [A1]\nbeta [A2]\n" with f on "beta", fpt is 10, cpt is
        ' 20 and the id returned is "A2]".
        If searching Then
            If SopMode And (Allmode Or AllCount > 0) Then
                fpt = InStrRev(SopText, "]" & vbLf, f)
                cpt = InStr(startpt, SopText, "]" & vbLf)
                If cpt = 0 Then cpt = SopText.Length
                f = InStrRev(SopText, "[", cpt, vbTextCompare)
                curpar = SopText.Substring(f, cpt - f)
                Return curpar
            End If

            If RHmode Then
                fpt = InStrRev(RHtext, "]" & vbCr, f)
                cpt = InStr(startpt, RHtext, "]" & vbCr)
                If cpt = 0 Then cpt = RHtext.Length
                f = InStrRev(RHtext, "[", cpt, vbTextCompare)
                curpar = RHtext.Substring(f, cpt - f)
                Return curpar
            End If

            If STmode Then
                fpt = InStrRev(STtext, "]" & vbCr, f)
                cpt = InStr(startpt, STtext, "]" & vbCr)
                If cpt = 0 Then cpt = STtext.Length
                f = InStrRev(STtext, "[", cpt, vbTextCompare)
                curpar = STtext.Substring(f, cpt - f)
                Return curpar
            End If

            If LTmode Then
                fpt = InStrRev(LTtext, "]" & vbCr, f)
                cpt = InStr(startpt, LTtext, "]" & vbCr)
                If cpt = 0 Then cpt = LTtext.Length
                f = InStrRev(LTtext, "[", cpt, vbTextCompare)
                curpar = LTtext.Substring(f, cpt - f)
                Return curpar
            End If

            If MSmode Then
                fpt = InStrRev(MStext, "]" & vbCr, f)
                cpt = InStr(startpt, MStext, "]" & vbCr)
                If cpt = 0 Then cpt = MStext.Length
                f = InStrRev(MStext, "[", cpt, vbTextCompare)
                curpar = MStext.Substring(f, cpt - f)
                Return curpar
            End If
        End If

        ' Outside these branches the loaded text is used. Missing breaks fall back to a bare "]"
        ' and then to the text end, and spaces and LFs are removed from the id. With Allmode set
        ' or RtfText empty, the function returns Nothing and leaves fpt and cpt unchanged.
        If Allmode = False And RtfText <> "" Then
            fpt = InStrRev(RtfText, "]" & vbLf, f)
            If fpt = 0 Then
                fpt = InStrRev(RtfText, "]", f, vbTextCompare)
            End If
            cpt = InStr(startpt, RtfText, "]" & vbLf)
            If cpt = 0 Then cpt = InStr(startpt, RtfText, "]", vbTextCompare)
            If cpt = 0 Then cpt = RtfText.Length
            If cpt = 0 Then
                parid = ""
            Else
                f = InStrRev(RtfText, "[", cpt, vbTextCompare)
                curpar = RtfText.Substring(f, cpt - f)
                curpar = curpar.Replace(" ", "")
                curpar = curpar.Replace(vbLf, "")
                parid = curpar
            End If
        End If

        Return parid

    End Function

    Public Function GetKjvParid(f As Integer, verse As Boolean) As String
        ' Sets fpt to the start and cpt to the end of the verse line at f.

        If f < 1 Then f = 1

        Dim parid As String
        Dim vline As String

        ' With verse set, the whole trimmed verse line from kjvText is returned. Otherwise the
        ' line from RtfText is cut at its first "|", or at "]", and "|" is appended, so "3:16|For
        ' God..." gives "3:16|", which is also stored in curpar.
        If verse Then
            fpt = InStrRev(kjvText, vbCr, f)
            If fpt = 0 Then fpt = InStrRev(kjvText, vbLf, f)
            cpt = InStr(f + 1, kjvText, vbCr)
            If cpt = 0 Then cpt = InStr(f, kjvText, vbLf)
            If cpt = 0 Then cpt = kjvText.Length
            vline = kjvText.Substring(fpt, cpt - fpt).TrimStart
            vline = vline.Replace(vbCr, "")
            parid = vline
        Else
            ' fpt is the line break before f and cpt the CR after it. At the end of the text cpt
            ' becomes the text length.
            fpt = InStrRev(RtfText, vbCr, f)
            If fpt = 0 Then fpt = InStrRev(RtfText, vbLf, f)
            cpt = InStr(f + 1, RtfText, vbCr)
            If cpt = 0 Then cpt = InStr(f, RtfText, vbLf)
            If cpt = 0 Then cpt = RtfText.Length
            vline = RtfText.Substring(fpt, cpt - fpt).TrimStart
            f = InStr(vline, "|", vbTextCompare)
            If f = 0 Then f = InStr(vline, "]")
            If f = 0 Then
                parid = ""
            Else
                curpar = vline.Substring(0, f - 1) & "|"
                parid = curpar
            End If
        End If

        Return parid

    End Function

    ''' <summary>
    ''' Moves fpt to the next case-insensitive match in the active text, or to 0. The first true
    ''' flag in the order KJV, LT, MS, RH, ST, SoP decides which text is searched.
    ''' </summary>
    Public Sub NextMode(searchstring As String)
        If fpt = 0 Then
            Exit Sub
        End If

        If (KjvMode) Then
            fpt = InStr(fpt, RtfText, searchstring, vbTextCompare)
            Exit Sub
        End If
        If (LTmode) Then
            fpt = InStr(fpt, LTtext, searchstring, vbTextCompare)
            Exit Sub
        End If
        If (MSmode) Then
            fpt = InStr(fpt, MStext, searchstring, vbTextCompare)
            Exit Sub
        End If
        If (RHmode) Then
            fpt = InStr(fpt, RHtext, searchstring, vbTextCompare)
            Exit Sub
        End If
        If (STmode) Then
            fpt = InStr(fpt, STtext, searchstring, vbTextCompare)
            Exit Sub
        End If
        If (SopMode) Then
            If Allmode = False And AllCount = 0 Then
                fpt = InStr(fpt, RtfText, searchstring, vbTextCompare)
                Exit Sub
            Else
                fpt = InStr(fpt, SopText, searchstring, vbTextCompare)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Apart from KJV and a single SoP book, the flags are tested one after another without
    ''' exiting, so a later true flag searches again from the earlier result.
    ''' </summary>
    Public Sub NextMulti(srch As String)

        ' If multi words ignore word order
        If fpt = 0 Then
            Exit Sub
        End If

        If KjvMode Then
            fpt = InStr(fpt, RtfText, srch, vbTextCompare)
            Exit Sub
        End If

        If LTmode Then
            fpt = InStr(fpt, LTtext, srch, vbTextCompare)
        End If

        If MSmode Then
            fpt = InStr(fpt, MStext, srch, vbTextCompare)
        End If

        If RHmode Then
            fpt = InStr(fpt, RHtext, srch, vbTextCompare)
        End If

        If STmode Then
            fpt = InStr(fpt, STtext, srch, vbTextCompare)
        End If

        If SopMode Then
            If Allmode = False And AllCount = 0 Then
                fpt = InStr(fpt, RtfText, srch, vbTextCompare)
                Exit Sub
            End If
            fpt = InStr(fpt, SopText, srch, vbTextCompare)
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected row of LV1 if it is visible, and otherwise of LV2. The reference is the
    ''' row's first cell up to its first "]", "|" or space, so "Gen 3:16|" is passed as "Gen 3:16".
    ''' A cell without any of these opens nothing.
    ''' </summary>
    Public Sub ShowHit()

        Dim itxt As String
        Dim curary As Integer

        If Form1.LV2.Items.Count = 0 Then Exit Sub
        If Form1.LV1.Visible Then
            itxt = Form1.LV1.SelectedItems(0).SubItems(0).Text
        Else
            itxt = Form1.LV2.SelectedItems(0).SubItems(0).Text
        End If

        curary = InStr(itxt, "]")
        If curary = 0 Then
            curary = InStr(itxt, "|")
            If curary = 0 Then curary = InStr(itxt, " ")
        End If
        If curary > 0 Then FindRef(itxt.substring(0, curary - 1))
        If Form1.LV1.Visible Then
            Form1.LV1.Focus()
        Else
            Form1.LV2.Focus()
        End If
    End Sub

    Public Sub Interlinear(m As String)
        ' Builds the interlinear page for a chapter and shows it in the browser
        Dim lang As String = ""
        Dim ln As String
        Dim fi As String = ""
        Dim fno As String = ""
        Dim bkcd As String = "" 'book code
        Dim fmt As String = ""
        Dim pos As Integer

        Form1.RTF6.Clear()
        grammar = False

        ' Bible reference is cut at the pipe delimeter
        pos = InStr(m, "|")
        If (m = "") Then Exit Sub

        ' Only the part before "|" is kept.
        If pos > 0 Then m = m.Substring(0, pos - 1)

        Form1.Button77.Visible = True
        Form1.Button170.Visible = True
        bkcd = m.Substring(0, 3)

        ' New Testament codes read the Greek records and all others the Hebrew ones.
        If (InStr("Mat Mar Luk Joh Act Rom 1Co 2Co Gal Eph Php Col 1Th 2Th 1Ti 2Ti Tit Phm Heb Jam 1Pe 2Pe 1Jn 2Jn 3Jn Jud Rev", bkcd) > 0) Then
            lang = "Greek"
            Form1.Button170.Text = "GREEK"
        Else
            lang = "Hebrew"
            Form1.Button170.Text = "HEBREW"
        End If

        biblebook = bkcd
        If biblechap = "" Or biblechap Is Nothing Then
            biblechap = "1:1"
        End If

        pos = InStr(m, " ")
        Dim html As String

        ' A bare book code gets the current chapter and verse appended. Example: "Gen" becomes
        ' "Gen 1:1".
        If (pos = 0) Then
            m &= " " & biblechap   ' Add current chapter/verse
        End If

        ' The verse is dropped and only the chapter is kept, so "Gen 3:16" becomes "Gen 3" with
        ' biblechap "3". LinearNote then looks up "Gen3]".
        pos = InStr(m, ":")    'Remove verse
        If (pos > 1) Then
            m = m.Substring(0, pos - 1)   ' Remove verse from id
            biblechap = m.Substring(4)  'save ch to biblechap
        End If

        ' The Hebrew layout embeds each block for bidirectional text so right-to-left words stay
        ' in order.
        If (Hebrew) Then
            html = "<style>span{display:inline-block;unicode-bidi:embed;} b{font-size:22px;} a{text-decoration:none}</style>"
        Else
            html = "<style>span{display:inline-block;} b{font-size:22px;} a{text-decoration:none}</style>"
        End If
        ' Clicking a linked code calls strn, which writes that code into the white 'sn' div at the
        ' top of the page.
        html = html & "<script>function strn(s){document.getElementById('sn').innerHTML=s;}</script>"

        html = html & "<body><div id='sn' style='color:white;'>.</div><div id='scr' style='position:absolute; top:0px; overflow-y:scroll;"
        html = html & "height:100%;width:100%;padding:0px;margin:0px;'>"
        '=======================================================================================================================

        Dim last As String
        ' Find chapter line in file
        Dim reader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(System.Windows.Forms.Application.StartupPath & "\Linear.oat")
        ' Lines are skipped until the chapter header "~Gen 3", with or without a space after "~".
        ' If it is absent the reader reaches the end and the page stays empty.
        While (Not reader.EndOfStream)
            ln = reader.ReadLine
            If ln = "~" & m Or ln = "~ " & m Then Exit While
        End While

        If lang = "Hebrew" Then
            Form1.Label1.Text = "Interlinear Hebrew-English Text for " & m

            While (Not reader.EndOfStream)
                ln = reader.ReadLine()
                If ln = "ZZ" Then Exit While

                ' A record line ending in a digit carries an id before its first space. The id
                ' becomes the link and the rest is shown in bold blue ahead of the next line.
                ' Lines of three characters or fewer count as not ending in a digit.
                If ln.Length > 3 Then
                    last = ln.Substring(ln.Length - 1, 1)   ' Get last digit
                Else
                    last = "x"
                End If

                If InStr("1234567890", last) > 0 Then
                    pos = InStr(ln, " ")  'find end of ID keyword
                    fmt = ln.Substring(pos)
                    If Hebrew Then
                        html = html & "<div dir='rtl'><span>&nbsp;"
                    Else
                        html = html & "<span><a href='#' onclick='strn(""" & ln.Substring(0, pos - 1) & """)'>" & ln.Substring(0, pos) & "</a><br>"
                    End If

                    ln = reader.ReadLine()
                    If Hebrew Then
                        ln = "<b><font style='color:blue'>" & fmt & " </font> " & ln
                        html = html & ln
                    Else
                        ln = "<b><font style='color:blue'>" & fmt & " </font> " & ln
                        html = html & ln & "</b><br>"
                    End If
                    ln = reader.ReadLine()

                    If Hebrew Then
                        fno = fno & ln & " "
                    Else
                        html = html & ln & "<br>"
                    End If

                    ln = reader.ReadLine()

                    ' A blank fourth line ends the chapter.
                    If ln = "" Then Exit While
                Else
                    If Not Hebrew Then html = html & "<span><a href='#' onclick='strn(""" & ln & """)'>" & ln & "</a><br>"

                    ln = reader.ReadLine()
                    If Hebrew Then
                        html = html & "<b>" & ln & "</b> "
                    Else
                        html = html & "<b>" & ln & "</b><br>"
                    End If

                    ln = reader.ReadLine()

                    If Hebrew Then
                        html = html & ln & " "
                    Else
                        html = html & ln & "<br>"
                    End If

                    ln = reader.ReadLine()

                    ' A blank fourth line is shown as "-" so each column keeps the same number of
                    ' rows.
                    If (ln = "") Then
                        If Hebrew Then
                            html &= "- "
                        Else
                            html &= "-"
                        End If

                        ln = "- "
                    End If
                End If
                If Hebrew Then
                    html &= "</span>&nbsp;&nbsp;"
                Else
                    ' Runs of spaces are turned into non-breaking spaces so each inline-block
                    ' column stays on one line.
                    ln = ln.Replace("   ", " ")
                    ln = ln.Replace(" ", "&nbsp;")
                    html = html & ln & "<br>&nbsp;</span>&nbsp;&nbsp;"
                End If
                ln = reader.ReadLine()

                ' A blank line after a record also ends the chapter.
                If (ln = "") Then Exit While
            End While
            If Hebrew Then html &= "</div>"
        Else  'GREEK
            Form1.Label1.Text = "Interlinear Greek-English Text For " & m

            ' Each Greek record is four lines: the word line with its asterisks removed, the
            ' transliteration, a third line and a last line. Only the first line of each record is
            ' tested for the "ZZ" end marker.
            While (Not reader.EndOfStream)

                ln = reader.ReadLine                      'Greek
                ln = ln.Replace("*", "")

                If (ln = "ZZ") Then Exit While

                ' fi is the first token and ln the last. A last token equal to the first is
                ' dropped so the link is not repeated.
                If InStr(ln, " ") > 1 Then
                    pos = InStr(ln, " ")
                    fi = ln.Substring(0, pos - 1)
                    ln = ln.TrimEnd()
                    pos = InStrRev(ln, " ")
                    ln = ln.Substring(pos)
                    If (ln = fi) Then
                        ln = ""
                    End If

                    If Greek Then
                        html = html & "<br><span>&nbsp;<b><font style='color:blue'>" & fi & "</font></b> &nbsp;</span>"
                    Else
                        html = html & "<span> &nbsp;<br> <b><font style='color:blue'>" & fi & "</font></b> &nbsp;<br> &nbsp;<br> &nbsp;</span>"
                    End If

                End If

                ' In Greek-only mode the transliteration and third line are skipped and only the
                ' second line is shown. Otherwise all lines are stacked under a link made from the
                ' last token.
                If Greek Then
                    html = html & "<span>"
                Else
                    If ln = "" Then
                        html = html & "<span><br>"
                    Else
                        html = html & "<span><a href='#' onclick='strn(""" & ln & """)'>" & ln & "</a><br>"
                    End If
                End If

                ' Second line is English transliteration of Greek
                ln = reader.ReadLine
                fi = reader.ReadLine

                If Greek Then
                    ' just get greek text plus greek script
                    html = html & ln & "</span>&nbsp;&nbsp;"
                    ln = reader.ReadLine
                Else
                    html = html & ln & "<br>"
                    html = html & fi & "<br>"
                    ln = reader.ReadLine
                    ln = ln.Replace(" ", "&nbsp;")
                    html = html & ln & "<br>&nbsp;</span>&nbsp;&nbsp;"
                End If

            End While
        End If
        reader.Close()

        ' The finished page is also written to QuickLinear.txt beside the program, replacing it
        ' each time.
        Dim objWriter As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(System.Windows.Forms.Application.StartupPath & "\QuickLinear.txt", False)
        ln = html & "</div></body>"
        objWriter.WriteLine(ln)
        objWriter.Close()
        Form1.Web.DocumentText = html & "</div></body>"

        Form1.Web.Left = 0
        ' The browser is laid over RTF1 and made slightly larger than it.
        Form1.Web.Top = Form1.RTF1.Top 'Taller to avoid failure to fill space
        Form1.Web.Width = Form1.RTF1.Width + 40
        Form1.Web.Height = Form1.RTF1.Height + 20
        Form1.Web.Visible = True
        Form1.Web.BringToFront()
        Form1.DoLayout()
        ' DoEvents lets the browser take the new size before the controls are brought in front of
        ' it.
        Application.DoEvents()
        Form1.GroupBox4.BringToFront()
        Form1.TextBox1.Visible = True
        Form1.TextBox1.BringToFront()
        Form1.Button166.BringToFront()
        Linear = True
        LinearNote()

    End Sub

    ''' <summary>
    ''' Shows the note stored for "bookchapter]" in KJIL.oat under the interlinear page. Only text
    ''' starting with "NT;" and longer than six characters counts; a missing entry returns the key
    ''' itself, so no note shows.
    ''' </summary>
    Public Sub LinearNote()
        Dim bid As String
        Dim segndx As String
        Dim nocmd As Boolean = False

        ' ndxpath is shared with GetIndexString, which reads from it. The key combines the book
        ' code with the chapter alone, as in "Gen3]".
        ndxpath = System.Windows.Forms.Application.StartupPath & "\" & indexPath & "\KJIL.oat"

        bid = biblebook & biblechap & "]"
        segndx = GetIndexString(bid)

        Form1.RTF3.Clear()
        If segndx.Length > 6 Then
            If segndx.Substring(0, 3) = "NT;" Then
                Form1.RTF6.Visible = False
                ShowNote(segndx.Substring(3))
                Form1.RTF3.Left = Form1.RTF1.Left
                Form1.RTF3.Width = Form1.RTF1.Width
                ' The note pane takes the bottom 200 pixels of the text area, and the browser is
                ' shortened to end 27 pixels above it.
                Form1.RTF3.Top = Form1.RTF1.Height - 200
                Form1.Web.Height = Form1.RTF3.Top - 27
                Form1.RTF3.Height = 200
                Form1.RTF3.Visible = True
            Else
                nocmd = True
            End If
        Else
            nocmd = True
        End If

        If (nocmd) Then
            Form1.RTF3.Visible = False
            Form1.Panel1.Visible = False
        End If
    End Sub

    Public Sub ShowNote(m As String)

        ' In interlinear mode the note is converted to RTF with \par breaks, a tiny \fs4 in front
        ' of each "<" tag and \fs24 after each ">". Otherwise it is shown as plain text.
        m = m.Replace("<R>", vbCrLf)

        If Linear Then
            m = m.Replace(vbCrLf, "\par" & vbCrLf)
            m = m.Replace("<", "\fs4<")
            m = m.Replace(">", "> \fs24")
            Form1.RTF3.Rtf = Header & m
        Else

            Form1.RTF3.Text = m

        End If


        ' All note text is made black before RedTags recolours the tags, and a 24-pixel footnote
        ' bar is shown across the width.
        Form1.RTF3.SelectAll()
        Form1.RTF3.SelectionColor = Color.Black
        Form1.RTF3.Select(0, 0)
        Form1.Label5.Text = ""
        If kjload = False Then Form1.RTF3.Visible = True
        Call Form1.RedTags(Form1.RTF3)

        'Found a note so display footnote link
        Form1.Panel1.Left = 0
        Form1.Panel1.Height = 24
        Form1.Panel1.Width = Form1.RTF1.Width
        Form1.Panel1.Visible = True
        Form1.Button76.Visible = True
        If BMS = False Then Form1.Label1.Visible = False
        Form1.Label1.Refresh()

    End Sub

    ''' <summary>
    ''' Reads ndxpath line by line. The first line containing the trimmed key returns everything
    ''' after that line's first "]". When no line matches or the file cannot be read, the key itself
    ''' comes back.
    ''' </summary>
    Public Function GetIndexString(curpar As String) As String
        Dim curary As Integer
        Dim batm As String = ""   'small index string segment
        Dim segndx As String = ""
        Dim sb As New StringBuilder()
        batm = curpar.TrimStart

        Try
            Dim reader As StreamReader = New StreamReader(ndxpath)
            While reader.EndOfStream = False

                segndx = reader.ReadLine()
                curary = InStr(segndx, batm)

                If curary > 0 Then
                    'Get remainder of index line
                    curary = InStr(segndx, "]")
                    batm = segndx.Substring(curary)
                    Exit While

                Else
                    sb.Append(segndx)
                End If
            End While

            reader.Close()
        Catch ex As Exception

        End Try
        Return batm
    End Function

    '-----------------------------------------------------------------------

#Region "highlight procedures"

    ''' <summary>
    ''' Adds, removes or clears highlight entries on the current id line and writes the whole index
    ''' file back from firstndx, curpar, hndx and lastndx, then repaints. Offsets are stored
    ''' relative to the paragraph start found by the paragraph helpers.
    ''' </summary>
    Public Sub SaveHighlight()

        Dim fstr As String
        Dim startpos As Integer
        Dim endpos As Integer
        Dim curdll As Integer  'length of selected text
        Dim wstr As String
        Dim id As String
        Dim check As Boolean = False


        'Start and length to highlight
        startpos = Form1.RTF1.SelectionStart

        If KjvMode = True Then
            ' In KJV mode the first index part must begin with "[KJ", so writes go only to the KJV
            ' index.
            If Not (Left(firstndx, 3) = "[KJ") Then
                MsgBox("Wrong Index:" & Left(firstndx, 3))
                Exit Sub
            End If
            ' get paraid curpar from selected point
            GetKjvParid(startpos, False)

            ' Example: "3:16|" becomes "Gen3:16]", the id form used in the KJV index.
            curpar = biblebook & curpar.Replace("|", "]")
            id = "KJ"
            startpos = startpos - fpt
        Else

            If SopMode And Allmode = False Then
                RtfMode = True
            Else
                RtfMode = False
            End If

            GetSopParid(startpos)
            id = pt
            ' SoP offsets are paragraph-relative plus one, while KJV offsets are plain differences
            ' from the line start.
            startpos = startpos - fpt + 1
        End If

        curdll = Form1.RTF1.SelectionLength

        ' "DELALL" keeps only the note part from "NT;" onward, or nothing. "DELSEG" followed by an
        ' entry removes that entry and adds no new one.
        If (hs = "DELALL") Then
            endpos = InStr(hndx, "NT;")
            If (endpos = 0) Then
                hndx = ""
            Else
                hndx = hndx.Substring(endpos - 1)
            End If
        Else
            If hs.Length > 6 Then
                If hs.Substring(0, 6) = "DELSEG" Then
                    hs = hs.Substring(6)
                    check = True
                End If
            End If

            ' Any other hs is removed from hndx and a fresh entry is put in front. An empty hs
            ' matches at position 1 and removes nothing.
            endpos = (InStr(hndx, hs) - 1)
            If hs.Length < hndx.Length Then
                hndx = hndx.Substring(0, endpos) & hndx.Substring(endpos + hs.Length)

            Else
                hndx = ""
            End If

            If hs <> "DELALL" And Not check Then
                ' Example: offset 15, length 8 and colour "Y" give "15,8,Y;". Putting it in front
                ' keeps any note at the end of the line.
                wstr = startpos.ToString & "," & curdll.ToString & "," & bgc & ";"
                hndx = wstr & hndx
            End If
        End If

        fstr = firstndx & curpar & hndx & vbCrLf & lastndx

        ' The file is named after the mode id, "KJ" or the SoP book code, and is overwritten.
        Dim objWriter As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(System.Windows.Forms.Application.StartupPath & "\" & indexPath & "\" & id & ".oat", False)
        objWriter.Write(fstr)
        objWriter.Close()

        Highlights()

        HiEdit = False

    End Sub

    ''' <summary>
    ''' c is a colour letter, or "D" to remove the line's highlights.
    ''' </summary>
    Public Sub UpdateIndex(c As String)

        ' Adds a highlight entry for the current selection to the index file
        Dim curary As Integer   ' the string position in the index
        Dim endar As Integer
        Dim srch As String
        Dim tstr As String = ""
        Dim sagray As String = ""
        Dim straystr As String = ""
        Dim strstr As String = ""
        Dim itxt As String
        Dim ipid As Integer   ' paraid location


        itxt = Form1.RTF1.Text
        ipid = Form1.RTF1.SelectionStart
        If KjvMode Then
            ' Strongs highlights go to the KJSS index and plain KJV ones to KJ.
            If Strongs Then
                srch = "KJSS"
            Else
                srch = "KJ"
            End If

            RtfText = Form1.RTF1.Text
            curpar = GetKjvParid(ipid, False)
            If curpar = "" Then Exit Sub
            ' Example: "3:16|" becomes "3:16]", and with biblebook added below it becomes the
            ' index key "Gen3:16]".
            curpar = curpar.Substring(0, curpar.Length - 1) & "]"
        Else
            If SopMode And Allmode = False Then
                RtfMode = True
            Else
                RtfMode = False
            End If
            searching = False   'Do not accumulate linects while displaying id
            curpar = GetSopParid(ipid)   ' Sets curpar and fpt current positions
            ' When the id's second and third characters are found in " SGSP", the first three
            ' characters of the id become the index code.
            If InStr(" SGSP", curpar.Substring(1, 2)) > 0 Then
                pt = curpar.Substring(0, 3)
            End If
            srch = pt
        End If
        itxt = Form1.GetIndex(srch)
        ndxpath = System.Windows.Forms.Application.StartupPath & "\" & indexPath & "\" & itxt & ".oat"

        'Load index file to modify
        sagray = ""
        Dim sr As System.IO.StreamReader
        sr = New System.IO.StreamReader(ndxpath)

        strstr = sr.ReadToEnd
        sr.Close()

        If KjvMode Then
            ' If the KJV key is not found, a message is shown, the search is repeated and the file
            ' is left untouched.
            curary = InStr(strstr, biblebook & curpar)
            If curary = 0 Then
                MsgBox(biblebook & curpar & "index reference missing. Repair index.")
                curary = InStr(strstr, biblebook & curpar)
            End If
        Else
            curpar = curpar.Replace(" ", "")
            curary = InStr(strstr, curpar)
            If curary = 0 Then
                MsgBox(curpar & " invalid ID")
                Exit Sub
            End If
        End If

        If curary <> 0 Then

            ' The file splits into the text before the id line, the id line itself without its CR,
            ' and the rest up to "ZZ]", with the terminator rebuilt so nothing after it is written
            ' back.
            tstr = strstr.Substring(0, curary - 1)

            endar = InStr(curary, strstr, vbCrLf)
            sagray = strstr.Substring(curary - 1, endar - curary + 1)

            srch = strstr.Substring(endar + 1)
            curary = InStr(srch, "ZZ]")
            straystr = srch.Substring(curary)
            srch = srch.Substring(0, curary) & "Z]"

            sagray = sagray.Replace(vbCr, "")

            ' Delete keeps the id and any "NT;" note and drops every highlight entry on that line.
            If c = "D" Then
                MsgBox("Delete highlight?")
                ' The id line keeps its note, if any, and loses its highlight entries.
                curary = InStr(sagray, "NT;")
                sagray = sagray.Substring(0, InStr(sagray, "]")) & If(curary > 0, sagray.Substring(curary - 1), "") & vbCrLf
            Else
                ' A new entry goes before the note part. Example: selection at 1040 with the
                ' paragraph starting at 1000 in SoP gives offset 41, so length 6 and "G" add
                ' "41,6,G;".
                curary = InStr(sagray, "NT;")
                If curary > 0 Then
                    straystr = sagray.Substring(curary - 1)
                    sagray = sagray.Substring(0, curary - 1)
                Else
                    straystr = ""
                End If
                curary = ipid - fpt
                If SopMode Or LTmode Or MSmode Or RHmode Or STmode Then
                    curary += 1
                End If
                sagray = sagray & curary.ToString & "," & Form1.RTF1.SelectionLength.ToString & "," & c & ";" & straystr & vbCrLf

            End If

            ' Trailing whitespace is trimmed from the leading part, and WriteLine reassembles the
            ' three parts with CRLF breaks.
            tstr = tstr.TrimEnd
            'Write inserted change to file
            Dim objWriter As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(ndxpath, False)
            objWriter.WriteLine(tstr & vbCrLf & sagray & srch)
            objWriter.Close()
        End If

    End Sub

#End Region


End Module
