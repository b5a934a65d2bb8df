''' <summary>
''' Register queues the job tests with Harness.Add, and they run in this order against one Form1
''' that stays open between them, so StartShowsBibleMenu must come first to show it. Harness copies
''' the shipped index, media and Oats.ini back before each test, but the live form keeps its state,
''' so tests reset what they need through OpenGenesis, OpenActs or menu buttons. Each test clicks
''' buttons, raises key and click handlers, and then checks labels, reader text, index lines and the
''' message boxes Harness recorded. Tests that change other data files restore them in Finally
''' blocks and reopen the window with Restart. UpdateCheck is registered last because its Install
''' step closes the window.
''' </summary>
Module JobTests
    Sub Register()
        Add("J1 start shows the Bible menu with Oats.ini applied", AddressOf StartShowsBibleMenu)
        Add("J2 a book button opens its book", AddressOf BookButtonOpensBook)
        Add("J3 keys in the reader", AddressOf KeysMoveInTheReader)
        Add("J4 search the Bible and open a hit", AddressOf SearchTheBible)
        Add("J5 open writings titles and volumes", AddressOf OpenTitles)
        Add("J6 search the writings and open hits", AddressOf SearchTheWritings)
        Add("J7 read a collection by pages", AddressOf PageThroughLetters)
        Add("J8 highlight a selection", AddressOf HighlightSelection)
        Add("J9 remove highlights", AddressOf RemoveHighlights)
        Add("J10 notes saved, shown and emptied", AddressOf Notes)
        Add("J11 links in notes", AddressOf NoteLinks)
        Add("J12 bookmarks", AddressOf Bookmarks)
        Add("J13 history", AddressOf HistoryList)
        Add("J14 Strong's concordance", AddressOf StrongsConcordance)
        Add("J15 interlinear view", AddressOf InterlinearView)
        Add("J16 setup panel: fonts, serifs, index folders", AddressOf SetupPanel)
        Add("J17 help window", AddressOf HelpWindow)
        Add("J20 index repair: Index2 converts an older KJ index", AddressOf IndexRepair)
        Add("J21 maintenance keys", AddressOf MaintenanceKeys)
        ' SettingsKept closes and reopens the window, so it runs after the tests that need the
        ' first window's state.
        Add("J18 settings kept over a restart", AddressOf SettingsKept)
        Add("J19 update from the update server", AddressOf UpdateCheck)
    End Sub

    ' The window is opened once, as the program opens it, and every later test uses it.
    Sub StartShowsBibleMenu()
        ' Every later test relies on this first Show. DoEvents lets the messages queued by showing
        ' the window be handled before the checks read the form.
        F.Show()
        Application.DoEvents()
        Check(F.GroupBox1.Visible, "book menu shown")
        Same("King James Version of the Bible", F.Label1.Text, "title")
        Check(BibleVB.Module1.kjvText.StartsWith("[KJV]" & vbCrLf & "Gen 1:1|"), "kjv.oat loaded")
        Check(BibleVB.Module1.SopText.Contains("[AA1.1]"), "SOP.oat loaded")
        Check(BibleVB.Module1.LTtext <> "" And BibleVB.Module1.StrongText <> "" And BibleVB.Module1.HebrewText <> "", "collections loaded")
        ' 1100, 16, "index" and the two history entries are the values in the shipped Oats.ini
        ' that Harness copies back before each test.
        Same(1100, F.Width, "window width from Oats.ini")
        Same(16.0F, F.RTF1.Font.Size, "reader font size from Oats.ini")
        Same("index", BibleVB.Module1.indexPath, "index folder from Oats.ini")
        Same(2, BibleVB.Module1.History.Count, "history from Oats.ini")
    End Sub

    ' The first "|" of each verse line is painted white by Highlights, which runs through the
    ' book's section of index/KJ.oat. Mono draws no background colour in a RichTextBox, so the
    ' highlight entries themselves cannot be seen here.
    Function BarIsHidden(verse As String) As Boolean
        ' Selects the single character just after the verse id. For "3:1" that is IndexOf("3:1|")
        ' plus 3, which lands on the bar whose colour is then compared.
        F.RTF1.Select(F.RTF1.Text.IndexOf(verse & "|") + verse.Length, 1)
        Return F.RTF1.SelectionColor.ToArgb = Color.White.ToArgb
    End Function

    Sub BookButtonOpensBook()
        OpenGenesis()
        Same("Genesis", F.Label1.Text, "title")
        Check(F.RTF1.Text.StartsWith("1:1| In the beginning God created"), "first verse with its id")
        Check(F.RTF1.Text.Contains("3:3| But of the fruit") And Not F.RTF1.Text.Contains("Now these are the names"), "the whole book and no more")
        Check(BarIsHidden("3:1"), "verse ids painted from index/KJ.oat")
        ' LinkLabel1 stays hidden when Genesis has its own section in index/KJ.oat; an older or
        ' sectionless index shows Index2 or Index instead, as IndexRepair checks.
        Check(Not F.LinkLabel1.Visible, "the book's index section found")
    End Sub

    Sub KeysMoveInTheReader()
        OpenGenesis()
        ' Type empties TextBox1 and sends each letter upper-cased as a key code; three letters
        ' that form a book code switch the reader to that book.
        Type(F.RTF1, "Joh")
        Same("John", F.Label1.Text, "book code opens John")
        Type(F.RTF1, "Gen")
        ' Digits followed by Enter jump to that chapter, and the caret lands just after "3:1|", so
        ' the four characters before SelectionStart are compared.
        Type(F.RTF1, "3")
        Key(F.RTF1, Keys.Enter)
        Dim at = F.RTF1.SelectionStart
        Same("3:1|", F.RTF1.Text.Substring(at - 4, 4), "chapter 3 jump")
        ' A chapter number beyond the book is ignored, and the caret stays where the chapter 3
        ' jump left it.
        Type(F.RTF1, "51")
        Key(F.RTF1, Keys.Enter)
        Same(at, F.RTF1.SelectionStart, "chapter past Genesis 50 ignored")
        F.RTF1.Select(0, 20)
        ' Ctrl+C copies the 20 selected characters with the verse bar turned into a space, so
        ' "1:1| In the beginnin" reaches the clipboard as "1:1  In the beginnin".
        Key(F.RTF1, Keys.C Or Keys.Control)
        Same("1:1  In the beginnin", Clipboard.GetText(), "Ctrl+C copies with bars as spaces")
        ' Each entry is a three-character code, a space, and the expected title. Digits are sent
        ' as D0 to D9, whose key codes equal the characters' codes, so "2Co" types 2, C, O and
        ' expects "2Corinthians".
        For Each book In {"Hab Habakkuk", "2Co 2Corinthians", "Col Colossians", "2Ti 2Timothy", "Lam Lamentations"}
            Type(F.RTF1, book.Substring(0, 3))
            Same(book.Substring(4), F.Label1.Text, "book title")
        Next
        Type(F.RTF1, "3")
        Key(F.RTF1, Keys.Enter)
        Same("3:1|", F.RTF1.Text.Substring(F.RTF1.SelectionStart - 4, 4), "chapter jump in Lamentations")
        ' Typing "zzz" leaves Lamentations open.
        Type(F.RTF1, "zzz")
        Same("Lamentations", F.Label1.Text, "the file's end marker is not a book")
        ' The codes SOP and KJV switch between the writings menu (GroupBox3) and the Bible menu
        ' (GroupBox1); Escape in the writings goes back to the Bible menu.
        Type(F.RTF1, "SOP")
        Check(F.GroupBox3.Visible And Not F.GroupBox1.Visible, "SOP opens the writings menu")
        Type(F.RTF1, "KJV")
        Check(F.GroupBox1.Visible And Not F.GroupBox3.Visible, "KJV opens the Bible menu")
        Type(F.RTF1, "SOP")
        Key(F.RTF1, Keys.Escape)
        Check(F.GroupBox1.Visible, "Escape switches back to the Bible menu")
    End Sub

    ''' <summary>
    ''' Joins the first column of every LV2 row with single spaces, so a list of hits compares as
    ''' one string such as "Gen 1:1| Mar 1:1|".
    ''' </summary>
    Function Rows() As String
        Dim r As New List(Of String)
        For Each it As ListViewItem In F.LV2.Items
            r.Add(it.SubItems(0).Text)
        Next
        Return String.Join(" ", r)
    End Function

    Sub SearchTheBible()
        OpenGenesis()
        ' With a book open, the search covers only that book.
        Search("beginning")
        Same("Gen 1:1|", Rows(), "search in the open book")
        ' Button4 goes back to the Bible menu, where the same term searches every book.
        F.Button4.PerformClick()
        Search("beginning")
        Same("Gen 1:1| Mar 1:1| Joh 1:1| Joh 1:2| 1Jn 1:1|", Rows(), "search of the whole Bible")
        Check(F.Label13.Text.StartsWith("5 found"), "count shown")
        ' Row 0 is deselected first, so that only row 2 (Joh 1:1) is selected when the click is
        ' raised.
        F.LV2.Items(0).Selected = False
        F.LV2.Items(2).Selected = True
        Click(F.LV2)
        Check(F.Label1.Text.EndsWith("John"), "the hit's book opened")
        Same("beginning", F.RTF1.SelectedText, "term marked")
        ' The opened hit's term is selected and given a Plum background.
        Same(Color.Plum, F.RTF1.SelectionBackColor, "in plum")
        F.LV2.Items(2).Selected = False
        F.LV2.Items(4).Selected = True
        ' Down is handled on key-up, after the list's selection has moved, so row 4 is selected by
        ' hand before the key is raised.
        KeyUp(F.LV2, Keys.Down)
        Check(F.Label1.Text.EndsWith("1John"), "Down opens the next hit")
        F.Button146.PerformClick()
        Check(Not F.LV2.Visible, "Button146 hides the list")
        F.Button146.PerformClick()
        Check(F.LV2.Visible, "and shows it again")
        ' Escape in the list both hides it and empties the search box.
        KeyUp(F.LV2, Keys.Escape)
        Check(Not F.LV2.Visible And F.TextBox1.Text = "", "Escape closes the list and clears the search")
        F.Button4.PerformClick()
        ' Comma-separated words match only verses that hold all of them; in Genesis that is 1:3 to
        ' 1:5.
        Search("God,light")
        Same("Gen 1:3| Gen 1:4| Gen 1:5|", Rows(), "two words in one verse")
        F.Button4.PerformClick()
        ' A term without hits leaves LV2 empty and hidden rather than open and empty.
        Search("zebedee")
        Check(F.LV2.Items.Count = 0 And Not F.LV2.Visible, "no hit lists nothing")
    End Sub

    Sub OpenTitles()
        ' Button1 shows the writings menu, and Button164 opens Acts of the Apostles, whose text
        ' runs from its first paragraph id up to the next title's ids.
        F.Button1.PerformClick()
        Check(F.GroupBox3.Visible, "SOP shows the titles")
        F.Button164.PerformClick()
        Same("Acts of the Apostles 1911", F.Label1.Text, "title")
        Check(F.RTF1.Text.Contains("quiet work of every day. [AA1.1]") And Not F.RTF1.Text.Contains("[AM1.1]"), "the title's paragraphs and no more")
        F.Button1.PerformClick()
        ' Button147 opens Testimonies volume 1; a digit key then switches to that volume and its
        ' paragraphs replace volume 1's.
        F.Button147.PerformClick()
        Check(F.RTF1.Text.Contains("[1T1.2]") And Not F.RTF1.Text.Contains("[2T"), "TC opens volume 1T")
        Key(F.RTF1, Keys.D3)
        Same("Testimonies to the Church Vol. 3 1872-1875", F.Label1.Text, "digit picks volume 3")
        Check(F.RTF1.Text.Contains("[3T1.1]") And Not F.RTF1.Text.Contains("[1T1.1]"), "volume 3 shown")
        F.Button1.PerformClick()
        F.Button145.PerformClick()
        Same("Spirit of Prophecy Vol. 1", F.Label1.Text, "SP opens volume 1")
        Key(F.RTF1, Keys.D2)
        Check(F.RTF1.Text.Contains("[2SP1.1]") And Not F.RTF1.Text.Contains("[1SP"), "digit picks SP volume 2")
        ' Typing a title's code opens that title, as book codes do in the Bible.
        Type(F.RTF1, "GC")
        Same("Great Controversy between Christ and Satan 1888", F.Label1.Text, "typed title code")
        F.Button1.PerformClick()
        F.Button94.PerformClick()
        ' Label1 shows "&&" because a WinForms label treats a single & as a mnemonic prefix; the
        ' title's & is doubled so that it appears as written.
        Same("Review && Herald  1851-1915,39,56-59", F.Label1.Text, "the & of a title shown as written")
    End Sub

    ''' <summary>
    ''' Clears every selected row, selects row n, and raises OnClick on LV2, which is how a pick of
    ''' one hit opens it.
    ''' </summary>
    Sub Pick(n As Integer)
        For Each it As ListViewItem In F.LV2.SelectedItems
            it.Selected = False
        Next
        F.LV2.Items(n).Selected = True
        Click(F.LV2)
    End Sub

    ''' <summary>
    ''' Returns width characters starting at the caret, to check where opening a hit placed it.
    ''' </summary>
    Function Caret(width As Integer) As String
        Return F.RTF1.Text.Substring(F.RTF1.SelectionStart, width)
    End Function

    Sub SearchTheWritings()
        F.Button1.PerformClick()
        Search("grace")
        ' A writings search lists one row for each matching paragraph. Each row is labelled with
        ' the paragraph id without its leading "[", such as "GC1.1]".
        Same(99, F.LV2.Items.Count, "one row for each title's paragraph")
        Same("GC1.1]", F.LV2.Items(7).Text, "rows carry paragraph ids")
        Pick(7)
        Same("Great Controversy between Christ and Satan 1888", F.Label1.Text, "hit opens its title")
        Same("grace", F.RTF1.SelectedText, "term marked")
        F.Button1.PerformClick()
        ' Button175 adds the letter, manuscript, Review and Signs collections to the search, and
        ' shows it by turning LightPink.
        F.Button175.PerformClick()
        Check(F.Button175.BackColor = Color.LightPink, "all collections on")
        Search("grace")
        ' Only the first three rows are compared: the letters and manuscripts come ahead of the
        ' titles.
        Same("Lt1-1846.1] Lt2-1847.2] Ms1-1850.1]", String.Join(" ", Rows().Split(" "c).Take(3)), "letters and manuscripts first")
        Check(Rows().EndsWith("YI1.1] RH1880-01-01.1] RH1881-02-01.2] ST1890-01-01.1] ST1891-02-01.2]"), "then titles, Review and Signs")
        ' Row 1 is Lt2-1847.2, so Letters mode opens with the caret at the start of that
        ' paragraph; Caret(66) covers its text through its id.
        Pick(1)
        Check(BibleVB.Module1.LTmode, "the hit opens Letters")
        Same("grace of God is shown in the quiet work of every day. [Lt2-1847.2]", Caret(66), "at the hit's paragraph")
        F.Button1.PerformClick()
        ' The second press turns the collections off again before Acts is opened, where a search
        ' looks only inside the open title.
        F.Button175.PerformClick()
        F.Button164.PerformClick()
        Search("hope")
        Same("AA1.3]", Rows(), "an open title searches itself")
        F.Button1.PerformClick()
        ' From the writings menu with no title open, the search opens the first hit's title
        ' straight away and marks the term.
        Search("trial")
        Same("AA1.3]", F.LV2.Items(0).Text, "first hit in the first title")
        Same("Acts of the Apostles 1911", F.Label1.Text, "and opened")
        Same("trial", F.RTF1.SelectedText, "term marked")
    End Sub

    Sub PageThroughLetters()
        F.Button1.PerformClick()
        ' Button87 opens the Letters collection.
        F.Button87.PerformClick()
        Same("Letters Unpublished 1846-1915", F.Label1.Text, "Letters opened")
        ' A digit key selects a volume only in Testimonies; in Letters it changes neither the
        ' title nor the text.
        Key(F.RTF1, Keys.D3)
        Check(F.Label1.Text = "Letters Unpublished 1846-1915" And Not F.RTF1.Text.Contains("[3T"), "a digit in Letters opens no Testimonies volume")
        F.TextBox1.Text = ""
        Check(F.RTF1.Text.StartsWith("LT The grace") And F.RTF1.Text.EndsWith("[Lt3-1848.2]"), "first block")
        ' With the caret inside the text, the first PageDown only scrolls. The second loads the
        ' next block, which starts after the last id shown, and Label1 then shows that id.
        F.RTF1.Select(10, 0)
        Key(F.RTF1, Keys.PageDown)
        Same("Letters Unpublished 1846-1915", F.Label1.Text, "one press only scrolls")
        Key(F.RTF1, Keys.PageDown)
        Same("Lt3-1848.2]", F.Label1.Text, "the next block starts after the last id shown")
        Key(F.RTF1, Keys.PageUp)
        Check(F.RTF1.Text.Contains("[Lt1-1846.1]") And F.RTF1.Text.EndsWith("[Lt3-1848.2]"), "the previous block again")
        ' From the first block with the caret at 0, two PageUp presses reach the collection's
        ' title page.
        F.RTF1.Select(0, 0)
        Key(F.RTF1, Keys.PageUp)
        Key(F.RTF1, Keys.PageUp)
        Same("Letters 1847 to 1915", F.Label1.Text, "at the start PageUp shows the title")
        ' Letters of 4,500,000 characters, with their index: each block stops near 2,000,000
        ' characters, so PageDown shows the rest on its second block, and PageUp steps back block
        ' by block to the start. The window is opened again to read them.
        Dim lt = Path.Combine(Dir, "LT.oat")
        ' The shipped LT.oat is kept as bytes and written back in the Finally block. Restore
        ' copies only index, media and Oats.ini, so this file would otherwise stay changed.
        Dim kept = File.ReadAllBytes(lt)
        Dim text As New Text.StringBuilder, index As New Text.StringBuilder("[LT]" & vbCrLf)
        Dim n = 0
        ' A line is 69 characters plus the digits of n, so it is 74 characters once n has five
        ' digits, and the loop ends with n near 61,000. Text lines end in CR alone, while index
        ' lines end in CRLF.
        Do While text.Length < 4500000
            n += 1
            text.Append("LT Faith grows as the heart learns to trust and to obey. [Lt" & n & "-1900.1]" & vbCr)
            index.Append("Lt" & n & "-1900.1]" & vbCrLf)
        Loop
        Try
            File.WriteAllText(lt, text.ToString)
            ' The index opens with the [LT] header and closes with "ZZ]", the end line that the
            ' index files use.
            File.WriteAllText(Path.Combine(Dir, "index", "LT.oat"), index.ToString & "ZZ]" & vbCrLf)
            ' Restart reopens the window so that it reads the new LT.oat and its index.
            Restart()
            F.Button1.PerformClick()
            F.Button87.PerformClick()
            Dim last = "[Lt" & n & "-1900.1]"
            Check(Not F.RTF1.Text.EndsWith(last), "first block")
            ' The caret is put at the end of the text before each PageDown, so a single press
            ' loads the next block instead of scrolling. About 4,500,000 characters in blocks of
            ' near 2,000,000 give three blocks, and the third ends with the last id.
            F.RTF1.Select(F.RTF1.TextLength, 0)
            Key(F.RTF1, Keys.PageDown)
            Check(Not F.RTF1.Text.EndsWith(last) And Not F.RTF1.Text.Contains("[Lt1-1900.1]"), "the second block")
            F.RTF1.Select(F.RTF1.TextLength, 0)
            Key(F.RTF1, Keys.PageDown)
            Check(F.RTF1.Text.EndsWith(last), "the rest of the letters")
            ' From the third block, two PageUp presses at the text's start step back to the first
            ' block.
            For Each press In {1, 2}
                F.RTF1.Select(0, 0)
                Key(F.RTF1, Keys.PageUp)
            Next
            Check(F.RTF1.Text.Contains("[Lt1-1900.1]") And Not F.RTF1.Text.Contains(last), "PageUp twice: back to the first block")
        Finally
            File.WriteAllBytes(lt, kept)
            Restart()
        End Try
    End Sub

    ' Closes the window and opens it again, as a new start does, so its data files are read anew.
    Sub Restart()
        ' History is emptied before showing the window, so it holds only what the reopened window
        ' reads, as on a new start.
        F.Close()
        BibleVB.Module1.History.Clear()
        F.Show()
        Application.DoEvents()
    End Sub
    Sub SetupPanel()
        OpenGenesis()
        ' Button166 (Setup) opens GroupBox4, where TextBox3 sets the reader's font, TextBox4 the
        ' list and note fonts, and ComboBox1 the index folder.
        F.Button166.PerformClick()
        Check(F.GroupBox4.Visible, "SETUP opens the panel")
        ' A size takes effect on Enter.
        F.TextBox3.Text = "18"
        Key(F.TextBox3, Keys.Enter)
        Same(18.0F, F.RTF1.Font.Size, "reader font size")
        ' A size that is not a number leaves both the font and the RTF header unchanged.
        F.TextBox3.Text = "big"
        Key(F.TextBox3, Keys.Enter)
        Same(18.0F, F.RTF1.Font.Size, "a size that is not a number changes nothing")
        ' RTF gives font sizes in half-points, so 18 pt appears as \fs36.
        Check(BibleVB.Module1.Header.Contains("\fs36 "), "RTF header size")
        ' A larger size is held at 20 pt, in the font and as \fs40 in the header.
        F.TextBox3.Text = "30"
        Key(F.TextBox3, Keys.Enter)
        Same(20.0F, F.RTF1.Font.Size, "reader font held at 20")
        Check(BibleVB.Module1.Header.Contains("\fs40 "), "and the RTF header too")
        F.TextBox4.Text = "14"
        Key(F.TextBox4, Keys.Enter)
        Check(F.LV2.Font.Size = 14.0F And F.RTF3.Font.Size = 14.0F, "list and pane fonts")
        ' TextBox3 is set without Enter, and the serif switch then rebuilds the reader font in
        ' Georgia at that 16.
        F.TextBox3.Text = "16"
        F.CheckBox1.Checked = True
        Check(BibleVB.Module1.serifs And F.RTF1.Font.FontFamily.Name = New Font("Georgia", 16).FontFamily.Name, "serif font chosen")
        Same(16.0F, F.RTF1.Font.Size, "the reader keeps its own size")
        F.CheckBox1.Checked = False
        ' ComboBox1 lists the program's subfolders by name, except index and image.
        Check(F.ComboBox1.Items.Contains("Test") And Not F.ComboBox1.Items.Contains("index") And Not F.ComboBox1.Items.Contains("image"), "index folders listed by name")
        ' Choosing Test makes it the index folder. Its KJ.oat is of the older form, so the Index2
        ' link appears.
        F.ComboBox1.SelectedItem = "Test"
        Same("Test", BibleVB.Module1.indexPath, "chosen folder is the index folder")
        Check(F.LinkLabel1.Visible And F.LinkLabel1.Text = "Index2", "its KJ.oat (older form) read for the highlights")
        F.Button166.PerformClick()
        ' A name that is not yet a folder, entered with Enter, makes the panel 280 high.
        F.ComboBox1.Text = "Study"
        Key(F.ComboBox1, Keys.Enter)
        Same(280, F.GroupBox4.Height, "an unknown name widens the panel")
        ' Button171 copies the current index into the typed folder, lists it, and makes it the
        ' current folder.
        F.Button171.PerformClick()
        Check(File.Exists(Path.Combine(Dir, "Study", "KJ.oat")), "copy of index made")
        Check(F.ComboBox1.Items.Contains("Study"), "and listed")
        F.ComboBox1.Text = "Notes"
        ' Button172 renames the current folder, Study, to the typed name. Restore later removes
        ' both folders.
        F.Button172.PerformClick()
        Check(Directory.Exists(Path.Combine(Dir, "Notes")) And Not Directory.Exists(Path.Combine(Dir, "Study")), "current index folder renamed")
        Key(F.ComboBox1, Keys.Escape)
        Check(Not F.GroupBox4.Visible, "Escape closes the panel")
    End Sub

    Sub HelpWindow()
        F.Button4.PerformClick()
        ' Button2 shows Form2 and hides it again on the next press.
        F.Button2.PerformClick()
        Check(BibleVB.My.MyProject.Forms.Form2.Visible, "help shown")
        ' Controls(0) is Form2's RichTextBox, the only control that Form2 adds.
        Check(BibleVB.My.MyProject.Forms.Form2.Controls(0).Text.Contains("Strong's numbers"), "help text from Help.oat")
        F.Button2.PerformClick()
        Check(Not BibleVB.My.MyProject.Forms.Form2.Visible, "and hidden")
    End Sub

    ' Closing writes Oats.ini; the next start of the window reads it back.
    Sub SettingsKept()
        F.Button4.PerformClick()
        ' These values are written to Oats.ini by Close, without Enter or other confirmation.
        F.Width = 1000
        F.ComboBox1.Text = "index"
        F.TextBox3.Text = "14"
        F.TextBox4.Text = "11"
        F.CheckBox1.Checked = True
        F.Close()
        Dim ini = File.ReadAllLines(Path.Combine(Dir, "Oats.ini"))
        Same("1000", ini(2), "width")
        Same("14|11|index|Serifs", String.Join("|", ini, 4, 4), "fonts, index folder and font choice")
        Same(String.Join("|", BibleVB.Module1.History), String.Join("|", ini.Skip(8).TakeWhile(Function(l) l <> "")), "history")
        ' Emptied as in Restart, so the history is read back from Oats.ini alone.
        BibleVB.Module1.History.Clear()
        F.Show()
        Application.DoEvents()
        Same(1000, F.Width, "width read back")
        Same(14.0F, F.RTF1.Font.Size, "reader size read back")
        Same(11.0F, F.LV2.Font.Size, "list size read back")
        Check(F.CheckBox1.Checked And BibleVB.Module1.serifs, "serifs read back")
        ' Serifs are switched off because the form stays open into later tests, while Restore
        ' resets only the files.
        F.CheckBox1.Checked = False
    End Sub
    ''' <summary>
    ''' Button4 shows the Bible menu, and Button75 opens Genesis from it.
    ''' </summary>
    Sub OpenGenesis()
        F.Button4.PerformClick()
        F.Button75.PerformClick()
    End Sub

    ''' <summary>
    ''' Button1 shows the writings menu, and Button164 opens Acts of the Apostles.
    ''' </summary>
    Sub OpenActs()
        F.Button1.PerformClick()
        F.Button164.PerformClick()
    End Sub

    ''' <summary>
    ''' Selects the first occurrence of the text in the reader.
    ''' </summary>
    Sub SelectText(text As String)
        F.RTF1.Select(F.RTF1.Text.IndexOf(text), text.Length)
    End Sub

    Sub HighlightSelection()
        OpenGenesis()
        SelectText("God saw")
        ' Button3 marks the selection yellow, Button5 blue, Button6 green and Button7 pink.
        F.Button3.PerformClick()
        ' An entry is offset,length,colour; with the offset counted from the start of the verse's
        ' reader line. "God saw" sits at 9, that is "1:4| " (5) plus "And " (4), and is 7
        ' characters long.
        Same("Gen1:4]9,7,Y;", IndexLine("KJ", "Gen1:4]"), "yellow entry on the verse's line")
        SelectText("Spirit")
        F.Button5.PerformClick()
        ' The new entry goes ahead of the NT; note that the shipped index already holds for
        ' Gen1:2.
        Same("Gen1:2]99,6,B;NT;The Spirit moves BMspirit BMgrace", IndexLine("KJ", "Gen1:2]"), "blue entry ahead of the note")
        OpenActs()
        SelectText("Faith")
        F.Button6.PerformClick()
        SelectText("Hope")
        F.Button7.PerformClick()
        Same("AA1.2]9,5,G;NT;A note on grace BMgrace CFAA1.1", IndexLine("AA", "AA1.2]"), "green entry in a title")
        Same("AA1.3]9,4,P;", IndexLine("AA", "AA1.3]"), "pink entry in a title")
        OpenGenesis()
        ' Double-clicking inside a highlight sets hs to that entry, which shows that reopened
        ' Genesis read the new line.
        ClickAt(F.RTF1, "God saw", "OnDoubleClick")
        Same("9,7,Y;", BibleVB.Module1.hs, "reopened book finds the new highlight")
    End Sub

    Sub RemoveHighlights()
        OpenGenesis()
        ' The shipped index highlights "serpent" in 3:1; a double-click selects the whole
        ' highlighted run.
        ClickAt(F.RTF1, "serpent", "OnDoubleClick")
        Same("serpent", F.RTF1.SelectedText, "double-click selects the highlight")
        Key(F.RTF1, Keys.Delete)
        Same("Gen3:1]", IndexLine("KJ", "Gen3:1]"), "Delete removes that entry")
        ' Where no highlight lies under the caret, a double-click sets hs to DELALL and selects
        ' the paragraph.
        ClickAt(F.RTF1, "without form", "OnDoubleClick")
        Same("DELALL", BibleVB.Module1.hs, "no highlight there: the paragraph")
        Check(F.RTF1.SelectedText.Contains("without form, and void"), "paragraph selected")
        ' Left at position 0 must not move the caret before the text.
        F.RTF1.Select(0, 0)
        Key(F.RTF1, Keys.Left)
        Same(0, F.RTF1.SelectionStart, "Left at the text's start stays there")
        ClickAt(F.RTF1, "without form", "OnDoubleClick")
        ' Button8 (ERASE) drops every colour entry of the selected verse but keeps its note.
        F.Button8.PerformClick()
        Same("Gen1:2]NT;The Spirit moves BMspirit BMgrace", IndexLine("KJ", "Gen1:2]"), "ERASE clears its entries and keeps the note")
        OpenActs()
        ClickAt(F.RTF1, "grace of God", "OnDoubleClick")
        Same("grace", F.RTF1.SelectedText, "highlight in a title")
        Key(F.RTF1, Keys.Delete)
        Same("AA1.1]", IndexLine("AA", "AA1.1]"), "removed from the title's index")
        ' Return ends the editing; ERASE then clears the entries of the caret's verse.
        OpenGenesis()
        ' Enter ends the editing started by the double-click. ERASE then works on the caret's
        ' verse, 1:1, and leaves the 1:2 line separate, which is why the two lines are joined with
        ' "|" for the check.
        ClickAt(F.RTF1, "beginning", "OnDoubleClick")
        Key(F.RTF1, Keys.Enter)
        SelectText("beginning")
        F.Button8.PerformClick()
        Same("Gen1:1]|Gen1:2]NT;The Spirit moves BMspirit BMgrace", IndexLine("KJ", "Gen1:1]") & "|" & IndexLine("KJ", "Gen1:2]"), "ERASE outside editing keeps the lines apart")
    End Sub

    ' In Genesis the last colour Highlights sets is the pink of 3:1, not a note mark's.
    Sub Notes()
        OpenGenesis()
        ' ClickAt places the caret one character inside the id. A click there toggles the note
        ' pane, RTF3.
        ClickAt(F.RTF1, "1:2|")
        Same("The Spirit moves BMspirit BMgrace", F.RTF3.Text.Replace(vbCr, ""), "clicking a noted id shows its note")
        ClickAt(F.RTF1, "1:2|")
        Check(Not F.RTF3.Visible, "clicking it again hides the note")
        ClickAt(F.RTF1, "3:2|")
        ' An id without a note opens an empty editor whose button, Button76, reads SAVE.
        Check(F.RTF3.Visible And F.RTF3.Text = "" And F.Button76.Text = "SAVE", "an id without a note opens the empty editor")
        F.RTF3.Text = "Eve and the tree" & vbLf & "second line"
        F.Button76.PerformClick()
        ' A line break in a note is stored as <R>, so the note stays on the verse's one index
        ' line.
        Same("Gen3:2]NT;Eve and the tree<R>second line", IndexLine("KJ", "Gen3:2]"), "note stored with <R>")
        Check(Not F.RTF3.Visible, "SAVE closes the pane")
        ClickAt(F.RTF1, "3:2|")
        Same("Eve and the tree" & vbLf & "second line", F.RTF3.Text.Replace(vbCr, ""), "clicking the id shows the note")
        ClickAt(F.RTF1, "3:2|")
        Check(Not F.RTF3.Visible, "clicking again hides it")
        ClickAt(F.RTF1, "3:2|")
        ' Saving an empty note removes the NT; part and leaves only the bare id.
        F.RTF3.Text = ""
        F.Button76.PerformClick()
        Same("Gen3:2]", IndexLine("KJ", "Gen3:2]"), "an emptied note removes NT;")
        ' The last verse of a book is the last line of the book's part of the index.
        ClickAt(F.RTF1, "3:3|")
        ' 3:3 is the last line of Genesis's index section; its note is saved and read back after
        ' Genesis is reopened.
        F.RTF3.Text = "The last verse"
        F.Button76.PerformClick()
        OpenGenesis()
        ClickAt(F.RTF1, "3:3|")
        Same("The last verse", F.RTF3.Text.Replace(vbCr, ""), "a note on a book's last verse shown")
        OpenActs()
        ClickAt(F.RTF1, "AA1.2]")
        Same("A note on grace BMgrace CFAA1.1|", F.RTF3.Text.Replace(vbCr, "|").Replace(vbLf, "|"), "a title's note shown")
        F.RTF3.Text = "Faith note"
        ' Ctrl+S is handled on key-up in the note pane; a second press saves the same text again
        ' without adding a second NT;.
        KeyUp(F.RTF3, Keys.S Or Keys.Control)
        Same("AA1.2]NT;Faith note", IndexLine("AA", "AA1.2]"), "Ctrl+S saves the edited note")
        KeyUp(F.RTF3, Keys.S Or Keys.Control)
        Same("AA1.2]NT;Faith note", IndexLine("AA", "AA1.2]"), "and saves it again as it is")
    End Sub

    Sub NoteLinks()
        OpenGenesis()
        ClickAt(F.RTF1, "2:3|")
        F.RTF3.Text = "see cf"
        ' With the caret just after "cf", the key-up of F turns the tag upper case and red.
        F.RTF3.Select(6, 0)
        KeyUp(F.RTF3, Keys.F)
        Same("see CF", F.RTF3.Text, "cf turns upper case")
        F.RTF3.Select(4, 2)
        Same(Color.Red.ToArgb, F.RTF3.SelectionColor.ToArgb, "and red")
        ' "pm" followed by M lists media/ in LV3, and "img" followed by G lists image/.
        F.RTF3.Text &= "Gen1:1 hear pm"
        F.RTF3.Select(F.RTF3.TextLength, 0)
        KeyUp(F.RTF3, Keys.M)
        Check(F.RTF3.Text.EndsWith(" PM") And F.LV3.Visible And F.LV3.Items(0).Text = "1.mp3", "pm lists media/")
        F.RTF3.Text &= "1 look img"
        F.RTF3.Select(F.RTF3.TextLength, 0)
        KeyUp(F.RTF3, Keys.G)
        ' The names are sorted with an ordinal comparer because the order of the listing itself is
        ' not fixed.
        Same("cross-1.jpg cross-2.jpg cross.jpg", String.Join(" ", F.LV3.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(x) x, StringComparer.Ordinal)), "img lists image/")
        F.RTF3.Select(F.RTF3.TextLength, 0)
        ' Selecting a picture in LV3 previews it in PictureBox2.
        F.LV3.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "cross.jpg").Selected = True
        Check(F.PictureBox2.Image IsNot Nothing, "picture previewed")
        ' Enter inserts the chosen name without its extension after the tag, so cross.jpg becomes
        ' IMGcross.
        KeyUp(F.LV3, Keys.Enter)
        Same("see CFGen1:1 hear PM1 look IMGcross", F.RTF3.Text, "Enter inserts the chosen name")
        F.RTF3.Select(0, 0)
        ' Button176 inserts PM at the caret.
        F.Button176.PerformClick()
        Check(F.RTF3.Text.StartsWith("PMsee"), "PM button inserts the tag")
        F.RTF3.Text = "CFGen1:1 and CFAA1.2 play PM7 or PM1 and IMGcross end"
        ClickAt(F.RTF3, "CFGen1:1")
        ClickAt(F.RTF3, "CFAA1.2")
        ' Each CF link opens a message box, recorded by Harness as caption|text. A verse shows its
        ' reference and text; a paragraph shows its id, with text that begins with a line feed,
        ' shown here as "~".
        Same("Gen 1:1|In the beginning God created the heaven and the earth./AA1.2]|~AA Faith grows as the heart learns to trust and to obey. [AA1.2]", String.Join("/", Boxes).Replace(vbLf, "~"), "CF links show the verse and the paragraph")
        Dim box = BoxPlaces(0)
        ' Both centres are found by integer division, which rounds halves down, so a difference of
        ' one pixel is allowed.
        Check(Math.Abs(box.Left + box.Width \ 2 - (F.Left + F.Width \ 2)) <= 1 And Math.Abs(box.Top + box.Height \ 2 - (F.Top + F.Height \ 2)) <= 1, "message box centred on the window")
        ClickAt(F.RTF3, "PM1")
        ' The player's URL is built with a "\media" part; that part is turned into the platform's
        ' separator before the compare.
        Same(Path.Combine(Dir, "media") & "\1.mp3", F.Player.URL.Replace("\media", Path.DirectorySeparatorChar & "media"), "PM plays media/1.mp3")
        Same(BibleVB.WMPLib.WMPPlayState.wmppsPlaying, F.Player.playState, "playing")
        ' A second click on the same PM link calls the player's stop and leaves it stopped.
        ClickAt(F.RTF3, "PM1")
        Same(BibleVB.WMPLib.WMPPlayState.wmppsStopped, F.Player.playState, "a second click stops it")
        ' Under Mono PictureBox1.Load cannot open a "file:\\\" path, so ShowImg stops there.
        ClickAt(F.RTF3, "IMGcross")
        ' The IMG link sets ImageLocation to a file:\\\ path under image/, and the button's text
        ' becomes Return.
        Same("file:\\\" & Dir & "\image\cross.jpg", F.PictureBox1.ImageLocation, "IMG link loads image/cross.jpg")
        Same("Return", F.Button166.Text, "picture view")
        F.Button166.PerformClick()
        Same("Setup", F.Button166.Text, "Return leaves it")
        ' A PM link at a line's end ends there, clicked or double-clicked on its start.
        F.RTF3.Text = "hear PM1" & vbLf & "then PM7" & vbLf & "more text"
        ' The clip number ends at the line's end, so PM1 followed by a line feed plays 1.mp3
        ' alone; the second click stops it.
        ClickAt(F.RTF3, "PM1")
        Check(F.Player.URL.EndsWith("\1.mp3"), "PM at a line end plays its own clip: " & F.Player.URL)
        ClickAt(F.RTF3, "PM1")
        ' The caret sits exactly on the tag's first character here, not one character inside it.
        F.RTF3.Select(F.RTF3.Text.IndexOf("PM7"), 0)
        Raise(F.RTF3, "OnDoubleClick", EventArgs.Empty)
        Check(F.Player.URL.EndsWith("\7.mp3"), "and so on a double-click: " & F.Player.URL)
        F.RTF3.Text = "CFGen1:1 and more"
        ' Double-clicking a CF link in a note opens the referenced book in the reader.
        ClickAt(F.RTF3, "CFGen1:1", "OnDoubleClick")
        Same("Genesis", F.Label1.Text, "double-click on a cf link opens it")
    End Sub

    ' Up and Down are taken after the caret has moved, so the caret is put on the line the key
    ' moves it to.
    Sub ArrowTo(line As Integer, k As Keys)
        ' Puts the caret at the start of the target line, then raises the key-up that reads the
        ' reference on it.
        F.RTF4.Select(F.RTF4.GetFirstCharIndexFromLine(line), 0)
        KeyUp(F.RTF4, k)
    End Sub

    Sub Bookmarks()
        OpenGenesis()
        ClickAt(F.RTF1, "2:2|")
        F.RTF3.Text = "Run the race BMrace BMmark"
        F.Button76.PerformClick()
        ' Button167 lists every bookmark word once, in RTF4, below a BOOKMARKS header line.
        F.Button167.PerformClick()
        Same("BOOKMARKS|spirit|grace|race|mark|word|", F.RTF4.Text.Replace(vbCr, "").Replace(vbLf, "|"), "each bookmark word once")
        ' Clicking a word lists the references whose notes carry it, below the word itself.
        ClickAt(F.RTF4, "grace")
        Same("grace|Gen1:2] grace|AA1.2] CFAA1.1|", F.RTF4.Text.Replace(vbCr, "").Replace(vbLf, "|"), "the word's references")
        ClickAt(F.RTF4, "AA1.2]")
        Same("Acts of the Apostles 1911", F.Label1.Text, "a reference opens its title")
        ArrowTo(1, Keys.Up)
        Same("Genesis", F.Label1.Text, "Up opens the reference above")
        Same("1:2|", F.RTF1.Text.Substring(F.RTF1.SelectionStart, 4), "at the verse")
        ArrowTo(2, Keys.Down)
        Same("Acts of the Apostles 1911", F.Label1.Text, "Down opens the next one")
        ArrowTo(3, Keys.Down)
        Same("Acts of the Apostles 1911", F.Label1.Text, "Down past the last reference opens nothing")
        ' Clicking the word on the header line brings back the list of bookmark words.
        ClickAt(F.RTF4, "grace")
        Check(F.RTF4.Text.StartsWith("BOOKMARKS"), "the header line lists the words again")
    End Sub

    Sub HistoryList()
        OpenGenesis()
        ClickAt(F.RTF1, "without form", "OnDoubleClick")
        ' Button9 adds the caret's verse to the history and shows RTHistory. Entries appear newest
        ' first, under date headers indented six spaces, after the entries and dates held in the
        ' shipped Oats.ini.
        F.Button9.PerformClick()
        ' The format gives the header of today's entries.
        Dim today = Now.ToString("MM,dd yyyy")
        ' The month, day and year of today's header come from the system clock when the test runs.
        Same("      " & today & "|Gen1:2|      12,02 2026|Joh3:16|      12,01 2026|Gen1:1|", F.RTHistory.Text.Replace(vbCr, "").Replace(vbLf, "|"), "newest first under date headers")
        ClickAt(F.RTHistory, "Joh3:16")
        Same("John", F.Label1.Text, "an entry opens its reference")
        Same("3:16|", F.RTF1.Text.Substring(F.RTF1.SelectionStart, 5), "at the verse")
        ClickAt(F.RTF1, "same was", "OnDoubleClick")
        ' After the two presses, today's header holds Joh1:2 above Gen1:2, each once.
        F.Button9.PerformClick()
        F.Button9.PerformClick()
        Same("      " & today & "|Joh1:2|Gen1:2|      12,02 2026|Joh3:16", String.Join("|", F.RTHistory.Lines.Take(5)), "two entries today")
        ClickAt(F.RTHistory, "Joh1:2")
        ' With an entry selected in RTHistory, Button8 deletes that entry.
        F.Button8.PerformClick()
        Same("      " & today & "|Gen1:2|      12,02 2026|Joh3:16|      12,01 2026|Gen1:1|", F.RTHistory.Text.Replace(vbCr, "").Replace(vbLf, "|"), "DELETE removes the selected entry")
        ' Escape in the reader closes the history.
        Key(F.RTF1, Keys.Escape)
        Check(Not F.RTHistory.Visible, "Escape closes the history")
    End Sub
    Sub StrongsConcordance()
        OpenGenesis()
        ' Button173 switches Strong's numbers on, shown by turning Gold. The book is then read
        ' from kjs.oat, where each word is followed by its numbers in parentheses.
        F.Button173.PerformClick()
        Check(F.Button173.BackColor = Color.Gold, "Strong's on")
        Check(F.RTF1.Text.StartsWith("1:1| In the beginning(7225-8)God(430)created(1254)"), "the book from kjs.oat with its numbers")
        ' A click inside a number shows its lexicon entry in RTF6, with the entry's header in red.
        ClickAt(F.RTF1, "430)")
        Check(F.RTF6.Visible And F.RTF6.Text.StartsWith("H430 'elohiym (el-o-heem'): God"), "the lexicon entry from StrongH.oat")
        Check(F.RTF6.Text.Contains("Alef"), "with the alphabet key")
        F.RTF6.Select(0, 7)
        Same(Color.Red.ToArgb, F.RTF6.SelectionColor.ToArgb, "header in red")
        ' A click at position 0 or at the text's end finds no number around it, and RTF6 keeps the
        ' entry it had.
        For Each at In {0, F.RTF1.TextLength}
            F.RTF1.Select(at, 0)
            Click(F.RTF1)
            Check(F.RTF6.Text.StartsWith("H430 'elohiym"), "a click with no number around it looks nothing up")
        Next
        ' A compound such as 7225-8 shows both entries, H7225 and H8.
        ClickAt(F.RTF1, "7225-8")
        Check(F.RTF6.Text.StartsWith("H7225 re'shiyth") And F.RTF6.Text.Contains("H8 'obed"), "a compound shows both entries")
        ClickAt(F.RTF1, "430)")
        ' Clicking the number in RTF6 lists in LV1 every verse that uses it, and shows the first
        ' verse in the reader.
        ClickAt(F.RTF6, "H430")
        Check(F.LV1.Visible, "LV1 lists the verses using the number")
        Same(17, F.LV1.Items.Count, "every verse with H430")
        Same("Gen 1:2|of God", F.LV1.Items(1).Text & F.LV1.Items(1).SubItems(1).Text, "with its English word")
        Check(F.Label1.Text.StartsWith("Strongs Number Search  H430 'elohiym") And F.RTF1.Text.StartsWith("Gen 1:1| In the beginning God"), "first verse shown")
        ' Row 0 is selected when LV1 opens, so SelectedItems(0) exists on the first pass, and its
        ' verse was checked above.
        For Each row As ListViewItem In F.LV1.Items
            F.LV1.SelectedItems(0).Selected = False
            row.Selected = True
            If row.Index > 0 Then Same(row.Text, F.RTF1.Text.Substring(F.RTF1.SelectionStart, row.Text.Length), "a selected row shows its verse")
        Next
        Key(F.RTF1, Keys.Escape)
        Check(Not F.LV1.Visible, "Escape closes LV1")
        OpenGenesis()
        F.Button173.PerformClick()
        ' With Strong's on, a search looks in the lexicon, by a word at the start of an entry line
        ' or by a number.
        Search("light")
        Check(F.RTF6.Text.TrimStart.StartsWith("light: bright, clear"), "search by the word at the start of an entry line")
        Search("H430")
        Check(F.RTF6.Visible And F.RTF6.Text.StartsWith("H430 'elohiym"), "search by number")
        ClickAt(F.RTF6, "H430")
        Same(17, F.LV1.Items.Count, "the entry found lists its verses")
        Key(F.RTF1, Keys.Escape)
        Type(F.RTF1, "1Ti")
        F.Button173.PerformClick()
        ' In a New Testament book the numbers are looked up in the Greek lexicon, with a G prefix.
        ClickAt(F.RTF1, "2316)")
        Check(F.RTF6.Text.StartsWith("G2316 theos"), "1 Timothy uses the Greek lexicon")
        F.Button173.PerformClick()
        Check(Not BibleVB.Module1.Strongs And F.RTF1.Text.StartsWith("1:1| Paul, an apostle"), "Strong's off")
        F.Button173.PerformClick()
        ' A G number found by search and clicked in RTF6 shows its first verse, Rom 5:8.
        Search("G26")
        Check(F.RTF6.Text.StartsWith("G26 agape"), "Greek numbers in New Testament books")
        ClickAt(F.RTF6, "G26")
        Same("Rom 5:8|", F.RTF1.Text.Substring(F.RTF1.SelectionStart, 8), "the first verse with G26 shown")
    End Sub

    ''' <summary>
    ''' The page given to the Web control as DocumentText is also written to QuickLinear.txt, which
    ''' is what the checks read.
    ''' </summary>
    Function QuickLinear() As String
        Return File.ReadAllText(Path.Combine(Dir, "QuickLinear.txt"))
    End Function

    ' Mono's WebBrowser has no engine: the page set as DocumentText is checked in its copy,
    ' QuickLinear.txt.
    Sub InterlinearView()
        OpenGenesis()
        ' Button168 shows the interlinear page for the caret's chapter and turns Gold; Button170
        ' switches its layout.
        F.Button168.PerformClick()
        Same("Interlinear Hebrew-English Text for Gen 1", F.Label1.Text, "chapter named")
        Check(F.Web.Visible And F.Button168.BackColor = Color.Gold And F.Button170.Text = "HEBREW", "page shown")
        Dim q = QuickLinear()
        Check(q.Contains("onclick='strn(""7225"")'>7225 </a><br><b><font style='color:blue'>1:1 </font> בְּרֵאשִׁית</b><br>be-re-shit<br>In&nbsp;the&nbsp;beginning"), "Hebrew layout of the words")
        ' The chapter's note comes from index/KJIL.oat, on a line whose id names only the chapter,
        ' such as "Gen1]".
        Same("Creation chapter note", F.RTF3.Text, "the chapter's note under the page")
        F.RTF3.Text &= " more"
        F.Button76.PerformClick()
        Same("Gen1]NT;Creation chapter note more", IndexLine("KJIL", "Gen1]"), "the note saved on the chapter's line")
        ' HEBREW switches to the script-only layout, and a second press brings back the layout
        ' with transliteration.
        F.Button170.PerformClick()
        Check(QuickLinear().Contains("<div dir='rtl'><span>&nbsp;<b><font style='color:blue'>1:1 </font> בְּרֵאשִׁית</span>"), "script-only layout")
        F.Button170.PerformClick()
        Check(QuickLinear().Contains("be-re-shit"), "and back")
        F.Button168.PerformClick()
        Check(Not F.Web.Visible And F.RTF1.Visible, "Button168 returns to the text")
        Type(F.RTF1, "Joh")
        F.Button168.PerformClick()
        Same("Interlinear Greek-English Text For Joh 1", F.Label1.Text, "New Testament chapter")
        Check(QuickLinear().Contains("<b><font style='color:blue'>1:1</font></b>") And QuickLinear().Contains("onclick='strn(""G3056"")'>G3056</a><br>λόγος<br>logos<br>Word"), "Greek layout")
        ' A search hit, "Joh 3:16", opens its chapter's page.
        Search("loved")
        ' The hit in John chapter 3 opens that chapter's interlinear page.
        Pick(0)
        Same("Interlinear Greek-English Text For Joh 3", F.Label1.Text, "a hit opens its chapter's page")
        KeyUp(F.LV2, Keys.Escape)
        ' Button77 toggles the grammar page, shown by turning Yellow.
        F.Button77.PerformClick()
        Check(BibleVB.Module1.grammar And F.Button77.BackColor = Color.Yellow, "grammar page")
        F.Button77.PerformClick()
        Check(Not BibleVB.Module1.grammar, "and back to the chapter")
        F.Button168.PerformClick()
    End Sub
    Sub ClickLink()
        ' Raises the click of the link's first link region, as a mouse click on LinkLabel1 would.
        Raise(F.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(F.LinkLabel1.Links(0)))
    End Sub

    Sub IndexRepair()
        ' Test/kj.oat is the older form of the index. KJ2.oat is deleted so that Genesis shows the
        ' Index2 repair.
        File.Copy(Path.Combine(Dir, "Test", "kj.oat"), Path.Combine(Dir, "index", "KJ.oat"), True)
        File.Delete(Path.Combine(Dir, "index", "KJ2.oat"))
        OpenGenesis()
        Check(F.LinkLabel1.Visible And F.LinkLabel1.Text = "Index2", "an older index shows Index2")
        ' While KJ.oat cannot be written, the repair asks; closing the box gives up, and the
        ' link stays for another try. (Mono's refused open empties KJ.oat; the repair works from
        ' KJ2.oat.)
        Using busy As New FileStream(Path.Combine(Dir, "index", "KJ.oat"), FileMode.Open, FileAccess.Read, FileShare.Read)
            ' The open read-only stream shares only reading, so the repair cannot write KJ.oat
            ' while it is open.
            ClickLink()
        End Using
        ' Exactly one message box, naming KJ.oat, and the link still shown.
        Check(Boxes.Count = 1 And Boxes(0).Contains("KJ.oat") And F.LinkLabel1.Visible, "a busy index: one message, the link kept")
        ' With the file free, the repair keeps the first verse's entry and moves the chapter's
        ' 99,0006,B; entry onto Gen1:2.
        ClickLink()
        Same("Gen1:1]0012,0009,Y;", IndexLine("KJ", "Gen1:1]"), "first verse keeps its entry")
        Same("Gen1:2]99,0006,B;", IndexLine("KJ", "Gen1:2]"), "the chapter's entry moved to its verse")
        Check(Not F.LinkLabel1.Visible, "link hidden after the repaint")
        Same("[KJV]", File.ReadLines(Path.Combine(Dir, "index", "KJ.oat")).First, "header kept")
        ' An index of the older kind, one line a chapter, in a folder of its own: Index merges
        ' the served KJ.oat into it, and Index2 then gives each verse its own line.
        Dim old = File.ReadAllLines(ServerFile("KJ.oat")).Where(Function(l) l.EndsWith(":1]")).Select(Function(l) l.Substring(0, 3) & " " & l.Substring(3, l.Length - 6) & "]")
        Directory.CreateDirectory(Path.Combine(Dir, "Old"))
        ' old holds each chapter's first-verse id in the older form: "Gen1:1]" (7 characters)
        ' becomes "Gen" plus " " plus Substring(3, 1) plus "]", that is "Gen 1]", and "Gen12:1]"
        ' becomes "Gen 12]". Three chapters get entries, and the file ends with ZZ].
        File.WriteAllText(Path.Combine(Dir, "Old", "KJ.oat"), String.Join(vbCrLf, old).Replace("Gen 1]", "Gen 1] 12,9,Y;").Replace("Gen 2]", "Gen 2] 14,7,G;").Replace("Exo 1]", "Exo 1] 5,4,B;") & vbCrLf & "ZZ]" & vbCrLf)
        F.Button166.PerformClick()
        F.ComboBox1.SelectedItem = "Old"
        Check(F.LinkLabel1.Visible And F.LinkLabel1.Text = "Index", "no section for the book shows Index")
        ClickLink()
        ' Index moves each chapter's entries onto its first verse, and Index2 then gives every
        ' verse a line; empty lines are dropped before the compare.
        Dim lines = File.ReadAllLines(Path.Combine(Dir, "Old", "KJ.oat")).Where(Function(l) l <> "").ToArray
        Same("[KJV]|Gen1:1]12,9,Y;", String.Join("|", lines.Take(2)), "header and the first verse's entry")
        Check(lines.Contains("Gen2:1]14,7,G;") And lines.Contains("Exo1:1]5,4,B;"), "each chapter's entries on its first verse")
        ' Verse ids from kjv.oat with their spaces removed must match the index's ids in order.
        ' The text's end line gives "ZZZ]", which is compared with the index's "ZZ]".
        Dim verses = File.ReadAllLines(Path.Combine(Dir, "kjv.oat")).Skip(1).Select(Function(l) l.Substring(0, l.IndexOf("|")).Replace(" ", "") & "]")
        Same(String.Join(" ", verses).Replace("ZZZ]", "ZZ]"), String.Join(" ", lines.Skip(1).Select(Function(l) l.Substring(0, l.IndexOf("]") + 1))), "one line a verse, through Rev22:21]")
    End Sub

    Sub MaintenanceKeys()
        OpenGenesis()
        ' Home in the reader rebuilds KJQuick.txt, with each verse's reference moved after its
        ' text behind a "|", and says "done" in a message box.
        File.Delete(Path.Combine(Dir, "KJQuick.txt"))
        Key(F.RTF1, Keys.Home)
        Dim q = File.ReadAllText(Path.Combine(Dir, "KJQuick.txt")).Split(vbCr(0))
        Same("In the beginning God created the heaven and the earth. |Gen 1:1", q(0), "reference moved behind the text")
        ' A recorded box is caption|text, so part 1 is the message itself.
        Same("done", Boxes.Last.Split("|"c)(1), "done said")
        Dim kjs = Path.Combine(Dir, "kjs.oat")
        Dim kept = File.ReadAllText(kjs)
        Try
            ' One number in kjs.oat loses its parentheses, which makes one slip for the check to
            ' report.
            File.WriteAllText(kjs, kept.Replace("created(1254) the heaven(8064)", "created(1254) the heaven8064"))
            Boxes.Clear()
            F.TextBox1.Text = "lilongwe"
            ' Home in the search box, holding "lilongwe", checks kjs.oat and shows one message box
            ' for each slip found.
            Key(F.TextBox1, Keys.Home)
            Same(1, Boxes.Count, "one slip found: " & String.Join("/", Boxes))
            Check(Boxes(0).Contains("the heaven8064"), "and shown: " & Boxes(0))
        Finally
            File.WriteAllText(kjs, kept)
            F.TextBox1.Text = ""
        End Try
    End Sub

    ' The update server stand-in serves ver.txt from stubs/update-server/www/Oats.
    Function ServerFile(name As String) As String
        ' Walks up from the program's folder until a folder holding stubs/update-server is found.
        Dim d = New DirectoryInfo(Dir)
        Do Until Directory.Exists(Path.Combine(d.FullName, "stubs", "update-server"))
            d = d.Parent
        Loop
        Return Path.Combine(d.FullName, "stubs", "update-server", "www", "Oats", name)
    End Function

    ''' <summary>
    ''' Polls for up to 20 seconds, handling messages so that worker completion and the message-box
    ''' timer can run on this thread. On timeout it simply returns, and the checks after it fail.
    ''' </summary>
    Sub WaitFor(cond As Func(Of Boolean))
        Dim t0 = Now
        Do Until cond() Or (Now - t0).TotalSeconds > 20
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Sub UpdateCheck()
        ' ver.txt is rewritten during the test, so its served text is kept and written back in
        ' Finally.
        Dim ver = ServerFile("ver.txt")
        Dim served = File.ReadAllText(ver)
        ' Files left by an earlier run would make the existence checks pass without any download.
        For Each fl In {"Update.exe", "Update.log", "Oats.new"}
            File.Delete(Path.Combine(Dir, fl))
        Next
        Try
            ' A check may still be running from the window's start, and RunWorkerAsync throws
            ' while the worker is busy.
            WaitFor(Function() Not F.BackgroundWorker1.IsBusy)
            ' A server that cannot be reached (a proxy on a closed port) ends the check quietly.
            Dim proxy = Net.WebRequest.DefaultWebProxy
            ' A proxy on local port 9 refuses the connection, so the check fails to reach the
            ' server.
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
            F.BackgroundWorker1.RunWorkerAsync()
            WaitFor(Function() Not F.BackgroundWorker1.IsBusy)
            ' The default proxy is put back before the checks.
            Net.WebRequest.DefaultWebProxy = proxy
            Check(Not F.BackgroundWorker1.IsBusy And Boxes.Count = 0 And Not F.LinkLabel1.Visible, "no server: no message box, no Update link")
            ' A server without ver.txt: its error is shown once and the check ends.
            File.Move(ver, ver & ".away")
            Try
                ' With ver.txt moved away the server answers 404, and exactly one message box is
                ' expected.
                F.BackgroundWorker1.RunWorkerAsync()
                WaitFor(Function() Not F.BackgroundWorker1.IsBusy)
            Finally
                File.Move(ver & ".away", ver)
            End Try
            Check(Not F.BackgroundWorker1.IsBusy And Boxes.Count = 1 And Boxes(0).Contains("404"), "not found: one message: " & String.Join("/", Boxes))
            ' The served version unchanged: no link and no download.
            F.BackgroundWorker1.RunWorkerAsync()
            WaitFor(Function() Not F.BackgroundWorker1.IsBusy)
            Check(Not F.LinkLabel1.Visible And Not File.Exists(Path.Combine(Dir, "Update.exe")), "the same version changes nothing")
            ' A version the program takes as newer makes it show the Update link and download
            ' Update.exe; the wait is for that file.
            File.WriteAllText(ver, "3.5.4" & vbCrLf)
            F.BackgroundWorker1.RunWorkerAsync()
            WaitFor(Function() File.Exists(Path.Combine(Dir, "Update.exe")))
            Check(F.LinkLabel1.Visible And F.LinkLabel1.Text = "Update", "a newer version shows Update")
            Check(File.Exists(Path.Combine(Dir, "Update.exe")), "and downloads Update.exe")
        Finally
            ' Written back even when a check above fails, so the server serves its own version
            ' again.
            File.WriteAllText(ver, served)
        End Try
        ' The Update link downloads Oats.new and relabels itself Install.
        ClickLink()
        Check(File.Exists(Path.Combine(Dir, "Oats.new")), "Update downloads Oats.new")
        Same("Install", F.LinkLabel1.Text, "and offers Install")
        ' Install runs the downloaded Update.exe, which writes Update.log beside itself, and
        ' closes the window, so this test must run last.
        ClickLink()
        WaitFor(Function() File.Exists(Path.Combine(Dir, "Update.log")))
        Check(File.Exists(Path.Combine(Dir, "Update.log")), "Install runs Update.exe")
        Check(Not F.Visible, "and closes the window")
    End Sub
End Module
