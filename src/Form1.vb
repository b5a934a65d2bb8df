Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the designer-made controls; everything else is set up later in Form1_Load.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private ReadOnly Property MaxVisibleLines As Integer
        Get
            ' T is the font's line height in pixels. The Double result of the division is rounded
            ' on assignment to the Integer property. For example, a 310-pixel box with a 15-pixel
            ' font gives 20.67 - 2 = 18.67, which rounds to 19.
            Dim T = RTF1.Font.Height
            MaxVisibleLines = RTF1.Height / T - 2
        End Get
    End Property

    ''' <summary>
    ''' Writes Oats.ini in exactly the order Form1_Load reads it back: left, top, width, height,
    ''' TextBox3, TextBox4, ComboBox1 text, font word, then one history entry per line. Changing the
    ''' order on one side breaks the other.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim af, st As String
        Dim n As Integer
        st = ""
        n = 0
        Dim sr As IO.StreamWriter
        Dim font As String
        ' Only the exact word "Serifs" switches serif mode back on at load. Any other word leaves
        ' the default.
        If serifs = True Then
            font = "Serifs"
        Else
            font = "Sanserifs"
        End If
        af = Me.Left.ToString & vbNewLine & Me.Top.ToString & vbNewLine & Me.Width.ToString & vbNewLine & Me.Height.ToString & vbNewLine & TextBox3.Text & vbNewLine & TextBox4.Text & vbNewLine & ComboBox1.Text & vbNewLine & font & vbNewLine

        Do While n < History.Count
            st &= History(n) & vbNewLine
            n += 1
        Loop
        af &= st
        ' Passing False overwrites the whole file. WriteLine appends a newline after af, which
        ' already ends in one, so the file ends with a blank line. The history loop in Form1_Load
        ' stops at that blank line.
        sr = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\Oats.ini", False)
        sr.WriteLine(af)
        sr.Close()
    End Sub
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DoLayout()
    End Sub
    ''' <summary>
    ''' Restores saved settings, shows a splash picture while the large .oat text files are read
    ''' into memory, then restores the saved window bounds, lays out the form and starts the update
    ''' check in the background.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim winLeft, winTop, winWidth, winHeight, size1, size2, fontName, line As String
        Dim loc As Point
        Dim sr As IO.StreamReader
        Try
            ' Every line read from Oats.ini is consumed positionally. An unreadable file or a
            ' non-numeric position line lands in the Catch, which returns before any data file is
            ' loaded.
            sr = New IO.StreamReader(Application.StartupPath & "\Oats.ini")
            winLeft = sr.ReadLine 'left
            winTop = sr.ReadLine
            winWidth = sr.ReadLine
            winHeight = sr.ReadLine
            size1 = sr.ReadLine
            size2 = sr.ReadLine
            indexPath = sr.ReadLine
            fontName = sr.ReadLine
            HistNdx = 0
            ' History lines run until the end of the file or the first empty line. HistNdx ends
            ' equal to the number of entries added, which AddHistory relies on as the next free
            ' index.
            Do Until sr.EndOfStream
                line = sr.ReadLine
                If line = "" Then Exit Do
                History.Add(line)
                HistNdx += 1
            Loop
            sr.Close()
            ' During loading, the window is shrunk to the splash size and centred in the saved
            ' bounds. For example, a saved left of 100 and width of 800 with a 500-wide GroupBox1
            ' gives 100 + 150 = 250.
            Me.Left = Convert.ToInt32(winLeft) + (Convert.ToInt32(winWidth) - GroupBox1.Width) / 2
            If Me.Left < 0 Then Me.Left = 0
            Me.Top = Convert.ToInt32(winTop)
            If Me.Top < 0 Then Me.Top = 0
            Me.Width = GroupBox1.Width - 50
            Me.Height = GroupBox1.Height - 27
        Catch
            MsgBox("Check Oats.ini file")
            Exit Sub
        End Try
        VersionBuild.Text = ver
        LinkLabel1.Visible = False

        GroupBox1.Visible = False
        GroupBox3.Visible = False
        RTHistory.Visible = False
        HideButtons()
        Me.Text = "Oats"
        Label1.Text = "Loading Data"
        Label1.Refresh()

        PictureBox1.Top = Me.ClientRectangle.Top
        PictureBox1.Width = GroupBox1.Width + 175
        PictureBox1.Height = GroupBox1.Height + 150
        ' Centres the splash picture in the client area left of the 62-pixel button column.
        PictureBox1.Left = (Me.ClientRectangle.Width - 62 - PictureBox1.Width) / 2
        PictureBox1.Visible = True
        Me.Activate()
        ' Shows the form and pumps messages so the splash is painted before the slow file reads
        ' below block the UI thread.
        MyBase.Show()
        Application.DoEvents()


        loc.X = 30
        loc.Y = 30
        Button166.Visible = False
        GroupBox3.Location = loc
        GroupBox4.Visible = False
        GroupBox4.Height = 180
        PictureBox2.Visible = False
        RTF1.Visible = False
        RTF2.Visible = False
        RTF3.Visible = False
        Panel1.Visible = False
        RTF4.Visible = False
        RTHistory.Visible = False
        Panel1.Visible = False


        LV2.View = View.List
        LV2.FullRowSelect = True

        LV2.Columns.Add("Reference", 160)
        LV2.Columns.Add("Textual Contect", 800)
        LV2.HeaderStyle = ColumnHeaderStyle.Clickable
        LV2.Visible = False

        LV1.View = View.List
        LV1.FullRowSelect = True

        LV1.Columns.Add("Reference", 100)
        LV1.Columns.Add("Translation", 200)
        LV1.HeaderStyle = ColumnHeaderStyle.Clickable
        LV1.Visible = False
        LV3.Visible = False
        Label2.Visible = False
        Button168.Visible = False
        Button173.Visible = False
        Button76.Visible = False
        Label3.Visible = False
        Label13.Visible = False
        Web.Visible = False
        ' Built-in sizes apply only when the saved lines are empty.
        TextBox3.Text = 16
        TextBox4.Text = 12
        If size1 <> "" Then TextBox3.Text = size1
        If size2 <> "" Then TextBox4.Text = size2
        If fontName = "Serifs" Then
            serifs = True
            CheckBox1.Checked = True
        End If
        ' The raw saved strings are passed here even when empty. TextBox3 and TextBox4 hold the
        ' defaults instead.
        Call SetRtfFont(size1, 1)
        Call SetRtfFont(size2, 2)
        LoadCombo()
        If indexPath <> "" Then
            ComboBox1.Text = indexPath
        Else
            ComboBox1.Text = "index"
            indexPath = "index"
        End If


        LV2.Height = 200
        LV2.Top = Me.ClientRectangle.Height - LV2.Height
        KjvMode = True
        ' srch holds up to two search terms. ShowFinds reads slot 1 only when multi is set.
        srch = New String() {"", ""}
        srch(0) = ""
        srch(1) = ""

        ' Each .oat file is read whole into a string field with the system's default ANSI code
        ' page. A missing file raises outside the Try above.
        sr = New IO.StreamReader(Application.StartupPath & "\SOP.oat", System.Text.Encoding.Default)
        SopText = sr.ReadToEnd
        sr.Close()

        sr = New IO.StreamReader(Application.StartupPath & "\RH.oat", System.Text.Encoding.Default)
        RHtext = sr.ReadToEnd
        sr.Close()
        sr = New IO.StreamReader(Application.StartupPath & "\ST.oat", System.Text.Encoding.Default)
        STtext = sr.ReadToEnd
        sr.Close()
        sr = New IO.StreamReader(Application.StartupPath & "\LT.oat", System.Text.Encoding.Default)
        LTtext = sr.ReadToEnd
        sr.Close()
        sr = New IO.StreamReader(Application.StartupPath & "\MS.oat", System.Text.Encoding.Default)
        MStext = sr.ReadToEnd
        sr.Close()
        sr = New IO.StreamReader(Application.StartupPath & "\kjv.oat", System.Text.Encoding.Default)
        kjvText = sr.ReadToEnd
        sr.Close()

        sr = New IO.StreamReader(Application.StartupPath & "\kjs.oat", System.Text.Encoding.Default)
        StrongText = sr.ReadToEnd

        sr.Close()
        sr = New IO.StreamReader(Application.StartupPath & "\Linear.oat", System.Text.Encoding.Default)
        LinearText = sr.ReadToEnd
        sr.Close()
        sr = New IO.StreamReader(Application.StartupPath & "\StrongG.oat", System.Text.Encoding.Default)
        GreekText = sr.ReadToEnd
        sr.Close()
        sr = New IO.StreamReader(Application.StartupPath & "\StrongH.oat", System.Text.Encoding.Default)
        HebrewText = sr.ReadToEnd
        sr.Close()
        ' Asks for a collection after the large string reads, before the full-size layout.
        GC.Collect()
        Label1.Text = "King James Version of the Bible"
        Label1.Refresh()
        AddHist = True
        ' Now that loading is done, the splash-sized window is replaced by the exact saved bounds,
        ' clamped so it does not start off the top or left edge.
        Me.Left = Convert.ToInt32(winLeft)
        If Me.Left < 0 Then Me.Left = 0
        Me.Top = Convert.ToInt32(winTop)
        If Me.Top < 0 Then Me.Top = 0
        Me.Width = Convert.ToInt32(winWidth)
        Me.Height = Convert.ToInt32(winHeight)
        DoLayout()
        AllCount = 0
        GroupBox1.Visible = True
        Button166.Visible = True
        PictureBox1.Visible = False
        Button2.Visible = True
        ' RTF1 starts one pixel tall. DoLayout keeps it that height while GroupBox1 is visible or
        ' RTF1 is empty.
        RTF1.Height = 1
        RTF1.Visible = True
        BackgroundWorker1.WorkerReportsProgress = True
        ' WorkerReportsProgress must be set before RunWorkerAsync, or ReportProgress in DoWork
        ' would throw.
        BackgroundWorker1.RunWorkerAsync()
        RTF1.Focus()

    End Sub
    ''' <summary>
    ''' Runs on a worker thread. Every path through the loop body exits, so the version file is
    ''' fetched at most once.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim sr As IO.StreamReader
        Dim verstring As String
        Do
            Try
                Dim src As New Net.WebClient
                src.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)")
                Dim stream As IO.Stream = src.OpenRead("http://www.updates.example/Oats/ver.txt")
                sr = New IO.StreamReader(stream)
                verstring = sr.ReadLine
                sr.Close()
                ' The fetched line and ver are compared as strings, not numbers. A greater value
                ' is signalled through ReportProgress, which runs ProgressChanged on the UI
                ' thread.
                If verstring > ver Then BackgroundWorker1.ReportProgress(50)
                Exit Do

            Catch ex As Net.WebException
                ' Connection, name-resolution and timeout failures end the check silently, so the
                ' program still runs offline.
                If ex.Status = Net.WebExceptionStatus.ConnectFailure Then
                    Exit Do
                ElseIf ex.Status = Net.WebExceptionStatus.NameResolutionFailure Then
                    Exit Do
                ElseIf ex.Status = Net.WebExceptionStatus.Timeout Then
                    Exit Do
                Else
                    ' Any other failure is shown once, and the check gives up.
                    MsgBox(ex.ToString)
                    Exit Do
                End If
            End Try

        Loop
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. It shows the update link, then downloads the installer next to the
    ''' program. DownloadFile blocks the form until the download finishes or throws.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        LinkLabel1.Visible = True
        LinkLabel1.Update()
        Using client As New Net.WebClient()
            client.DownloadFile("http://www.updates.example/Oats/Update.exe", Application.StartupPath & "\Update.exe")
        End Using
    End Sub
    ''' <summary>
    ''' History entries are a six-character yyMMdd stamp followed by the reference with spaces and
    ''' bars removed. A reference is added only if no entry from today already matches it, and
    ''' nothing is recorded while AddHist is False.
    ''' </summary>
    Private Sub AddHistory(ByVal ref)
        Dim today, entry As String
        Dim idx As Integer
        Dim fnd As Boolean = False
        today = Now.ToString("yyMMdd")
        If AddHist = True Then
            ref = ref.replace(" ", "")
            ref = ref.replace("|", "")
            ' Walks back from the newest entry to the latest one stamped today. If none is found,
            ' the For ends with idx at -1 and the Do loop below is skipped, so the reference is
            ' added.
            For idx = HistNdx - 1 To 0 Step -1
                entry = History(idx)
                If entry IsNot "" Then
                    If entry.Substring(0, 6) = today Then Exit For
                End If
            Next
            ' Today's entries are contiguous at the end, so the scan stops at the first older
            ' stamp. Every ":1" in the stored text becomes ":" before comparison.
            Do Until idx < 0
                entry = History(idx)
                If entry.Substring(0, 6) <> today Then Exit Do
                entry = entry.Substring(6)
                entry = entry.Replace(":1", ":")
                If entry = ref Then
                    fnd = True
                    Exit Do
                End If
                idx -= 1
            Loop
            If fnd = False Then
                History.Add(today & ref)
                HistNdx += 1
            End If
            ' Redraws the visible history pane so the new entry appears at once.
            If RTHistory.Visible = True Then ShowHistory()
        End If
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with the names of subfolders of the program folder, skipping image,
    ''' app.publish, index and media.
    ''' </summary>
    Private Sub LoadCombo()
        Dim dirname As String
        Dim pos As Integer
        ComboBox1.Items.Clear()
        Dim dts() As String = IO.Directory.GetDirectories(Application.StartupPath)
        For m As Integer = 0 To UBound(dts)
            ' InStrRev gives the 1-based position of the last separator, which is also the 0-based
            ' index of the character after it. For "base\notes", pos is 5 and Substring(5) is
            ' "notes".
            pos = InStrRev(dts(m), IO.Path.DirectorySeparatorChar)
            dirname = dts(m).Substring(pos)
            If dirname = "image" Or dirname = "app.publish" Or dirname = "index" Or dirname = "media" Then Continue For

            ComboBox1.Items.Add(dirname)
        Next m
    End Sub
    ''' <summary>
    ''' Does not call MyBase.OnShown, so Shown event handlers on this form are not raised.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.Refresh()
    End Sub
    ''' <summary>
    ''' Recomputes every control position from the current client size. The right-hand 62 pixels are
    ''' kept for the button column, and 27 pixels are taken from heights for the top strip. Later
    ''' blocks can override heights set earlier.
    ''' </summary>
    Public Sub DoLayout()
        RTF1.Location = New Point(0, 28)
        If LV2.Left <> 0 Then LV2.Left = 0
        ' With bookmarks (BMS) or history open, a side pane as wide as TextBox1 is also taken from
        ' RTF1.
        If BMS Or RTHistory.Visible = True Then
            RTF1.Width = Me.ClientRectangle.Width - TextBox1.Width - 66
        Else
            RTF1.Width = Me.ClientRectangle.Width - 66
        End If
        RTF3.Left = 0
        If GroupBox1.Visible Or GroupBox3.Visible Or RTF1.TextLength = 0 Then
            RTF1.Height = 1
        Else
            RTF1.Height = Me.ClientRectangle.Height - 27
        End If


        RTF5.Height = Me.ClientRectangle.Height - 27
        LV1.Top = RTF1.Top
        LV1.Width = 230
        RTF5.Width = Me.ClientRectangle.Width - 66
        Web.Height = Me.ClientRectangle.Height - 27
        Web.Width = Me.ClientRectangle.Width - 66
        Dim n As Integer
        If LV2.Visible = True Then
            n = LV2.Items.Count
            If n < 0 Then
                LV2.Height = 0
            End If
            ' The result list grows 34 pixels per item plus one header row, so 3 items give 136.
            ' It is then capped at half of RTF1's current height.
            If n > 0 And LV2.Height <> 34 + 34 * n Then LV2.Height = 34 + 34 * n
            If LV2.Height > RTF1.Height / 2 Then LV2.Height = RTF1.Height / 2

            RTF1.Height = Me.ClientRectangle.Height - LV2.Height - 27
            If LV2.Top <> Me.ClientRectangle.Height - LV2.Height Then LV2.Top = Me.ClientRectangle.Height - LV2.Height
            LV2.Width = RTF1.Width

            RTF3.Height = 100
            RTF3.Top = RTF1.Height + 30
        End If
        Panel1.Top = Me.ClientRectangle.Height - 27

        ' When RTF3 holds text and LV1 is hidden, RTF3 takes the bottom 200 pixels and RTF1
        ' shrinks to fit above it, replacing the height set in the LV2 block. RTF3 is not made
        ' visible while kjload is set.
        If RTF3.TextLength > 1 And LV1.Visible = False Then
            If kjload = False Then
                RTF3.Visible = True
            End If
            n = RTF3.GetLineFromCharIndex(RTF3.TextLength - 1)
            If n < 0 Then
                RTF3.Height = 0
            Else
                RTF3.Height = 200
            End If
            RTF3.Top = Me.ClientRectangle.Height - RTF3.Height
            RTF1.Height = Me.ClientRectangle.Height - RTF3.Height - 27
            RTF1.Refresh()
        Else
            RTF3.Visible = False
            Panel1.Visible = False
        End If
        If BMS = True Then
            RTF4.Width = TextBox1.Width
            RTF4.Top = RTF1.Top
            RTF4.Height = Me.ClientRectangle.Height - 27
            RTF4.Left = TextBox1.Left
        End If
        If RTHistory.Visible = True Then
            RTHistory.Width = TextBox1.Width
            RTHistory.Top = RTF1.Top
            RTHistory.Height = Me.ClientRectangle.Height - 27
            RTHistory.Left = TextBox1.Left
        End If
        RTF3.Width = RTF1.Width

        ' The RTF6 pane and the Strong's-number list are exclusive here. With StrongNum set, RTF1
        ' moves 230 pixels right and LV1 fills that left strip at RTF1's height.
        If RTF6.Visible = True Then
            RTF6.Left = RTF1.Left
            RTF6.Width = RTF1.Width
            RTF6.Top = Me.ClientRectangle.Height - 200
            Web.Height = RTF6.Top - 27
            RTF6.Height = 200
        ElseIf StrongNum = True Then
            RTF1.Left = 230
            RTF1.Width = RTF1.Width - 230
            LV1.Left = 0
            LV1.Height = RTF1.Height
            LV1.Top = RTF1.Top
            LV1.Width = 230
            LV1.Visible = True
        End If
        Button1.Left = Me.ClientRectangle.Width - 62
        Button2.Left = Me.ClientRectangle.Width - 62
        Button3.Left = Me.ClientRectangle.Width - 62
        Button4.Left = Me.ClientRectangle.Width - 62
        Button5.Left = Me.ClientRectangle.Width - 62
        Button6.Left = Me.ClientRectangle.Width - 62
        Button7.Left = Me.ClientRectangle.Width - 62
        Button8.Left = Me.ClientRectangle.Width - 62
        Button9.Left = Me.ClientRectangle.Width - 62
        Button76.Left = Me.ClientRectangle.Width - 62
        Button146.Left = Me.ClientRectangle.Width - 62
        Button166.Left = Me.ClientRectangle.Width - 62
        Button167.Left = Me.ClientRectangle.Width - 62
        Button168.Left = Me.ClientRectangle.Width - 62
        Button173.Left = Me.ClientRectangle.Width - 62
        Label2.Left = Me.ClientRectangle.Width - 62
        Label13.Left = Me.ClientRectangle.Width - 62
        LinkLabel1.Left = Button1.Left - 4

        Button1.Width = 60
        Button2.Width = 60
        Button3.Width = 60
        Button4.Width = 60
        Button5.Width = 60
        Button6.Width = 60
        Button7.Width = 60
        Button8.Width = 60
        Button9.Width = 60
        Button76.Width = 60
        Button146.Width = 60
        Button166.Width = 60
        Button167.Width = 60
        Button168.Width = 60
        Button173.Width = 60
        Label13.Top = Me.ClientRectangle.Height - 134
        Button146.Top = Me.ClientRectangle.Height - 94
        Button76.Top = Me.ClientRectangle.Height - 70
        Button2.Top = Me.ClientRectangle.Height - 30
        TextBox1.Left = Me.ClientRectangle.Width - 200
        Button166.Left = Me.ClientRectangle.Width - 62
        ' Centres GroupBox1 in the area left of the button column. With a client width of 1000 and
        ' a 600-wide box, that is (1000 - 600 - 62) / 2 = 169.
        GroupBox1.Left = (Me.ClientRectangle.Width - GroupBox1.Width - 62) / 2
        GroupBox3.Left = GroupBox1.Left
        GroupBox4.Left = Button166.Left - 80
        GroupBox4.Top = Button4.Top
    End Sub
    ''' <summary>
    ''' Reduces a key to an index name. Keys starting "KJ" and two-character keys are returned
    ''' unchanged. Otherwise the first three characters are kept, with 1SG to 5SG collapsed to "SG",
    ''' so "2SGabc" gives "SG". Keys shorter than two characters make Substring throw.
    ''' </summary>
    Public Function GetIndex(ByVal m As String) As String
        Dim st As String = ""

        If m.Substring(0, 2) = "KJ" Then
            st = m
        ElseIf m.Length = 2 Then
            st = m

        Else
            m = m.Substring(0, 3)
            If m = "1SG" Or m = "2SG" Or m = "3SG" Or m = "4SG" Or m = "5SG" Then
                st = "SG"
            Else
                st = m
            End If

        End If
        Return st
    End Function
    ''' <summary>
    ''' Highlights every case-insensitive match of the search term, white on purple. The second term
    ''' is also highlighted when multi is set. This runs only when not in keyboard navigation, or
    ''' when LV1 is showing or LV2 has results.
    ''' </summary>
    Private Sub ShowFinds()
        Dim fn As String
        Dim start As Integer = 1
        If keynav = False Or LV1.Visible = True Or LV2.Items.Count > 0 Then
            fn = srch(0)
            ' Commas are removed so a term can match across punctuation. Reassigning Text also
            ' drops any colouring already in RTF1.
            Dim t = RTF1.Text.Replace(",", "")
            RTF1.Text = t
            index = InStr(1, t, fn, CompareMethod.Text)

            Do Until index <= 0
                ' InStr is 1-based and Select is 0-based, hence the minus one. start moves past
                ' each match so the next InStr finds the following one, and the loop ends when
                ' InStr returns 0.
                RTF1.Select(index - 1, fn.Length)
                RTF1.SelectionColor = Color.White
                RTF1.SelectionBackColor = Color.Purple
                index = InStr(start, RTF1.Text, fn, CompareMethod.Text)
                start = index + fn.Length
            Loop
            If multi = True Then
                fn = srch(1)
                start = 1
                index = InStr(1, RTF1.Text, fn, CompareMethod.Text)

                Do Until index <= 0
                    RTF1.Select(index - 1, fn.Length)
                    RTF1.SelectionColor = Color.White
                    RTF1.SelectionBackColor = Color.Purple
                    index = InStr(start, RTF1.Text, fn, CompareMethod.Text)
                    start = index + fn.Length
                Loop
            End If
        End If
    End Sub
    Private Sub TextBox1_Changed(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Any edit to the search text resets fpt to 0.
        fpt = 0
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        ' Enter on an empty box closes the bookmark, result and Strong's panes instead of
        ' searching.
        If e.KeyCode = Keys.Enter Then
            If TextBox1.Text = "" Then
                BMS = False
                LV2.Text = ""
                LV2.Visible = False
                LV1.Visible = False
                StrongNum = False


                DoLayout()
                e.SuppressKeyPress = True
                Exit Sub
            End If
            ' Searching while GroupBox1 is showing sets Allbible. While GroupBox3 is showing,
            ' AllCount becomes 5 or 3 depending on whether Button175 is in its pink state.
            If GroupBox1.Visible = True Then
                Allmode = False
                Allbible = True
            Else
                Allbible = False
            End If
            AllCount = 0
            If GroupBox3.Visible = True Then

                If Button175.BackColor = Color.LightPink Then
                    AllCount = 5
                Else
                    AllCount = 3
                End If
            End If
            searching = True
            FindText(TextBox1.Text)
            BMS = False
            If GroupBox1.Visible = False And Linear = False Then
                LV1.Visible = False

                StrongNum = False

                DoLayout()
            End If
            ' Suppressing the key stops the Enter from reaching the text box as input.
            e.SuppressKeyPress = True
            Exit Sub
        ElseIf e.KeyCode = Keys.Escape Then
            TextBox1.Text = ""
            RTF1.Height = 1
            RTF1.Visible = True
            RTF1.Focus()
        End If
        ' With this exact text in the box, Home scans KJS.oat for each lowercase letter followed
        ' by a digit from 1 to 9 (ASCII 97 to 122 and 49 to 57). It shows 40 characters around
        ' each hit, then moves on to the next pair when no further hit is found.
        If e.KeyCode = Keys.Home Then
            If TextBox1.Text = "lilongwe" Then
                Dim sr As New IO.StreamReader(Application.StartupPath & "\KJS.oat", System.Text.Encoding.Default)
                Dim content As String = sr.ReadToEnd
                sr.Close()
                Dim pair As String
                Dim done As Integer = 0
                Dim letter As Integer = 97
                Dim digit As Integer = 49
                Dim pos As Integer = 1
                Do Until done = 1
                    pair = Chr(letter) & Chr(digit)
                    pos = InStr(pos + 2, content, pair, CompareMethod.Binary)
                    If pos > 0 Then
                        MsgBox(content.Substring(pos - 20, 40))
                    Else
                        letter += 1
                        If letter = 123 Then
                            letter = 97
                            digit += 1
                            If digit = 58 Then Exit Do
                        End If
                    End If
                Loop
            End If
        End If
    End Sub
    ''' <summary>
    ''' Colours the current RTF1 selection and records it with UpdateIndex under a one-letter code:
    ''' Y here, B for cyan, G for chartreuse and P for pink in the handlers below. The selection
    ''' then collapses to its start so the new colour shows instead of the selection highlight.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim off As Integer
        off = RTF1.SelectionStart
        RTF1.SelectionBackColor = Color.Yellow
        RTF1.Refresh()
        UpdateIndex("Y")
        RTF1.Select(off, 0)
        RTF1.Focus()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim off As Integer
        off = RTF1.SelectionStart
        RTF1.SelectionBackColor = Color.Cyan
        RTF1.Refresh()
        UpdateIndex("B")
        RTF1.Select(off, 0)
        RTF1.Focus()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim off As Integer
        off = RTF1.SelectionStart
        RTF1.SelectionBackColor = Color.Chartreuse
        RTF1.Refresh()
        UpdateIndex("G")
        RTF1.Select(off, 0)
        RTF1.Focus()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim off As Integer
        off = RTF1.SelectionStart
        RTF1.SelectionBackColor = Color.LightPink
        RTF1.Refresh()
        UpdateIndex("P")
        RTF1.Select(off, 0)
        RTF1.Focus()
    End Sub

    ''' <summary>
    ''' Toggles Form2. This does nothing while Linear is set.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Linear = True Then Exit Sub
        If Form2.Visible = True Then
            Form2.Visible = False
        Else
            Form2.Visible = True
        End If
        RTF1.Focus()
    End Sub
    Public Sub ShowButtons()

        Button3.Visible = True
        Button5.Visible = True
        Button6.Visible = True
        Button7.Visible = True
        Button8.Visible = True
        Button9.Visible = True
        Button76.Visible = True
        Button2.Visible = True
        Button168.Visible = True
        Button173.Visible = True

    End Sub
    ''' <summary>
    ''' Besides the buttons, this hides every text pane and clears the two status labels. LV2 stays
    ''' visible while Strong's numbers are shown.
    ''' </summary>
    Public Sub HideButtons()
        RTF1.Visible = False
        If StrongNum = False Then LV2.Visible = False
        RTF3.Visible = False
        Panel1.Visible = False
        RTF4.Visible = False
        RTF5.Visible = False
        RTF6.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button5.Visible = False
        Button6.Visible = False
        Button7.Visible = False
        Button8.Visible = False
        Button76.Visible = False
        Button77.Visible = False
        Button146.Visible = False
        Button170.Visible = False
        Label2.Text = ""
        Label2.Refresh()
        Label13.Text = ""
        Label13.Refresh()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ShowBibleMenu()
    End Sub
End Class
