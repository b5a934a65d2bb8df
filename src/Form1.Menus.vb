' Switches the form between its Bible and SOP book menus and drives the panes used to move around
' the loaded text. ShowBibleMenu and SopMenu each stop playback, clear the LV2 search hits and
' reset the shared mode flags (KjvMode, SopMode, Allmode and the others) before showing one button
' group and hiding the other. Each Bible book button sends a short code to LoadKjv through
' ClickKjv, and each SOP button sends one straight to LoadSop. Button146 toggles the LV2 hit list
' and splits the client height between it and RTF1 or Web. The RTF4 and LV2 key handlers open the
' entry under the caret through FindRef or ShowHit, ShowBM turns a bookmark line into a position
' in RTF1, and the draw handlers colour the list view headers.
Imports System.Environment
Imports System.Security.Cryptography.CspParameters
Imports Microsoft.Win32
Imports System.Security.Permissions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the form into the Bible book menu. It stops playback, empties the LV2 hit list and
    ''' RtfText, sets KjvMode True with every other mode flag False and AllCount 0, and hides the
    ''' side panes. It then swaps GroupBox3 for GroupBox1.
    ''' </summary>
    Private Sub ShowBibleMenu() 'Show Bible Books list
        StopPlayer()
        LV2.Clear()
        StrongNum = False
        LVreset()
        biblebook = "" 'makes sure is empty
        RtfText = ""
        AllCount = 0
        Strongs = False
        KjvMode = True
        SopMode = False
        RHmode = False
        STmode = False
        Allmode = False
        LTmode = False
        MSmode = False
        StrongNum = False
        Strongs = False
        BMS = False
        RTF1.Visible = False
        RTHistory.Visible = False
        Panel1.Visible = False
        PictureBox2.Visible = False
        LV3.Visible = False
        Button9.BackColor = Color.NavajoWhite
        Button167.BackColor = Color.NavajoWhite
        biblebook = ""
        ' pt and nd get the Bible-menu pair "Gen " and "ZZ". SopMenu sets the same two fields to
        ' "AA" and "ZZ", so whichever menu ran last decides their values.
        pt = "Gen "
        nd = "ZZ"
        Web.Visible = False
        Linear = False
        Button173.BackColor = Color.BlanchedAlmond
        Button168.BackColor = Color.BlanchedAlmond
        RTF6.Visible = False
        RTF5.Visible = False
        GroupBox1.Show()
        GroupBox3.Hide()
        TextBox1.Text = ""
        TextBox1.Visible = True
        ' HideButtons runs before the individual buttons below are set. Because of that order,
        ' Button2 and Button167 end up visible and Button168, Button173 and Button76 hidden,
        ' whatever HideButtons did to them.
        HideButtons()
        Label1.Text = "King James Version of the Bible"
        Label1.Refresh()
        Button2.Visible = True
        Button167.Visible = True
        Button168.Visible = False
        Button173.Visible = False
        Button76.Visible = False
        LV2.Text = ""
        RTF3.Text = ""
        ' RTF1 is shown, then DoLayout runs, then its height is forced to 1 pixel. Because the
        ' height is set after DoLayout, the 1-pixel value wins over whatever size the layout gave,
        ' and RTF1 can still take focus on the last line.
        RTF1.Visible = True
        DoLayout()
        RTF1.Height = 1
        RTF1.Focus()
    End Sub
    ''' <summary>
    ''' Used when RTF1 should fill the form. It hides the hit list, the notes, the RTF4 list, the
    ''' history and Panel1, and clears BMS.
    ''' </summary>
    Private Sub HideMenus() 'makes room by hiding lv2 hits and rtf3 notes and rtf4 list
        LV2.Visible = False
        RTF3.Visible = False
        Panel1.Visible = False
        RTF4.Visible = False
        RTHistory.Visible = False
        Button9.BackColor = Color.NavajoWhite
        ' RTF1 leaves a 27-pixel strip at the bottom and 62 pixels at the right, so an 800 by 600
        ' client area gives it 738 by 573. Button146, LV2_KeyUp and RTF4_KeyUp reuse these same
        ' two offsets when they restore RTF1.
        RTF1.Height = Me.ClientRectangle.Height - 27
        RTF1.Width = Me.ClientRectangle.Width - 62
        BMS = False
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SopMenu()
    End Sub
    ''' <summary>
    ''' Puts the form into the SOP menu, the counterpart of ShowBibleMenu. It calls HideMenus, sets
    ''' SopMode and Allmode True with KjvMode and the other mode flags False, sets AllCount to 3,
    ''' and swaps GroupBox1 for GroupBox3.
    ''' </summary>
    Private Sub SopMenu() 'Show SOP menu
        StopPlayer()
        HideMenus() 'as above
        ' AllCount is 3 here, against 0 in ShowBibleMenu. Four of the SOP buttons below set it
        ' back to 0 after loading.
        AllCount = 3
        Allmode = True
        KjvMode = False
        StrongNum = False
        LTmode = False
        MSmode = False
        RHmode = False
        STmode = False
        SopMode = True
        RtfText = ""
        LV2.Clear()
        LVreset()
        RTHistory.Visible = False
        Panel1.Visible = False
        LV3.Visible = False
        PictureBox2.Visible = False
        Button9.BackColor = Color.NavajoWhite
        Button167.BackColor = Color.NavajoWhite
        DoLayout()
        Label1.Text = "SOP Content"
        Label1.Visible = True
        Label1.Refresh()
        ' lastpt and lastnd, as well as pt and nd, all start at "AA" and "ZZ". ClickKjv empties
        ' lastpt again before loading a Bible book.
        lastpt = "AA"
        lastnd = "ZZ"
        pt = "AA"
        nd = "ZZ"
        Web.Visible = False
        RTF6.Visible = False
        Linear = False
        Button168.BackColor = Color.BlanchedAlmond
        HideButtons()
        RTF3.Clear()
        Button2.Visible = True
        Button167.Visible = True
        Button168.Visible = False
        Button173.Visible = False
        TextBox1.Visible = True
        LV2.Text = ""
        RTF3.Text = ""

        ' GroupBox3 is shown and GroupBox1 hidden, the reverse of ShowBibleMenu.
        GroupBox3.Show()
        GroupBox1.Hide()
        RTF1.Visible = True
        ' As in ShowBibleMenu, RTF1 drops to 1 pixel after HideMenus and DoLayout have sized it,
        ' and it still receives focus.
        RTF1.Height = 1
        RTF1.Focus()

    End Sub
    ''' <summary>
    ''' Shared by every Bible book button. Allbible, biblechap and lastpt are set before the call,
    ''' so LoadKjv runs with Allbible False, biblechap "1:1|" and an empty lastpt.
    ''' </summary>
    Private Sub ClickKjv(bb As String)
        Allbible = False
        biblechap = "1:1|"
        lastpt = ""
        LoadKjv(bb)
    End Sub
    ''' <summary>
    ''' Each book button passes a fixed three-character code; for example, Button75 passes "Gen".
    ''' Button numbers do not follow book order, so the Handles clause is the only link between a
    ''' button and its code.
    ''' </summary>
    Private Sub Button75_Click(sender As Object, e As EventArgs) Handles Button75.Click
        ClickKjv("Gen")
    End Sub
    Private Sub Button74_Click(sender As Object, e As EventArgs) Handles Button74.Click
        ClickKjv("Exo")
    End Sub
    Private Sub Button73_Click(sender As Object, e As EventArgs) Handles Button73.Click
        ClickKjv("Lev")
    End Sub
    Private Sub Button72_Click(sender As Object, e As EventArgs) Handles Button72.Click
        ClickKjv("Num")
    End Sub
    Private Sub Button71_Click(sender As Object, e As EventArgs) Handles Button71.Click
        ClickKjv("Deu")
    End Sub
    Private Sub Button70_Click(sender As Object, e As EventArgs) Handles Button70.Click
        ClickKjv("Jos")
    End Sub
    Private Sub Button69_Click(sender As Object, e As EventArgs) Handles Button69.Click
        ClickKjv("Jdg")
    End Sub
    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click
        ClickKjv("Rth")
    End Sub
    ''' <summary>
    ''' Codes for numbered books start with the digit, as in "1Sa" and "2Sa", and still have three
    ''' characters in all.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ClickKjv("1Sa")
    End Sub
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ClickKjv("2Sa")
    End Sub
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ClickKjv("1Ki")
    End Sub
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ClickKjv("2Ki")
    End Sub
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        ClickKjv("1Ch")
    End Sub
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        ClickKjv("2Ch")
    End Sub
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        ClickKjv("Ezr")
    End Sub
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ClickKjv("Neh")
    End Sub
    Private Sub Button67_Click(sender As Object, e As EventArgs) Handles Button67.Click
        ClickKjv("Est")
    End Sub
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ClickKjv("Job")
    End Sub
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ClickKjv("Psa")
    End Sub
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ClickKjv("Pro")
    End Sub
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ClickKjv("Ecc")
    End Sub
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        ClickKjv("Sos")
    End Sub
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        ClickKjv("Isa")
    End Sub
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        ClickKjv("Jer")
    End Sub
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        ClickKjv("Lam")
    End Sub
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        ClickKjv("Eze")
    End Sub
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        ClickKjv("Dan")
    End Sub
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        ClickKjv("Hos")
    End Sub
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        ClickKjv("Joe")
    End Sub
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        ClickKjv("Amo")
    End Sub
    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click
        ClickKjv("Oba")
    End Sub
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        ClickKjv("Jon")
    End Sub
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        ClickKjv("Mic")
    End Sub
    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        ClickKjv("Nah")
    End Sub
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        ClickKjv("Hab")
    End Sub
    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        ClickKjv("Zep")
    End Sub
    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        ClickKjv("Hag")
    End Sub
    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        ClickKjv("Zec")
    End Sub
    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        ClickKjv("Mal")
    End Sub
    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        ClickKjv("Mat")
    End Sub
    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        ClickKjv("Mar")
    End Sub
    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        ClickKjv("Luk")
    End Sub
    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        ClickKjv("Joh")
    End Sub
    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        ClickKjv("Act")
    End Sub
    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        ClickKjv("Rom")
    End Sub
    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        ClickKjv("1Co")
    End Sub
    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        ClickKjv("2Co")
    End Sub
    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        ClickKjv("Gal")
    End Sub
    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        ClickKjv("Eph")
    End Sub
    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        ClickKjv("Php")
    End Sub
    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        ClickKjv("Col")
    End Sub
    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        ClickKjv("1Th")
    End Sub
    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        ClickKjv("2Th")
    End Sub
    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click
        ClickKjv("1Ti")
    End Sub
    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        ClickKjv("2Ti")
    End Sub
    Private Sub Button56_Click(sender As Object, e As EventArgs) Handles Button56.Click
        ClickKjv("Tit")
    End Sub
    Private Sub Button57_Click(sender As Object, e As EventArgs) Handles Button57.Click
        ClickKjv("Phm")
    End Sub
    Private Sub Button58_Click(sender As Object, e As EventArgs) Handles Button58.Click
        ClickKjv("Heb")
    End Sub
    Private Sub Button59_Click(sender As Object, e As EventArgs) Handles Button59.Click
        ClickKjv("Jam")
    End Sub
    Private Sub Button60_Click(sender As Object, e As EventArgs) Handles Button60.Click
        ClickKjv("1Pe")
    End Sub
    Private Sub Button61_Click(sender As Object, e As EventArgs) Handles Button61.Click
        ClickKjv("2Pe")
    End Sub
    Private Sub Button62_Click(sender As Object, e As EventArgs) Handles Button62.Click
        ClickKjv("1Jn")
    End Sub
    Private Sub Button63_Click(sender As Object, e As EventArgs) Handles Button63.Click
        ClickKjv("2Jn")
    End Sub
    Private Sub Button64_Click(sender As Object, e As EventArgs) Handles Button64.Click
        ClickKjv("3Jn")
    End Sub
    Private Sub Button65_Click(sender As Object, e As EventArgs) Handles Button65.Click
        ClickKjv("Jud")
    End Sub
    Private Sub Button66_Click(sender As Object, e As EventArgs) Handles Button66.Click
        ClickKjv("Rev")
    End Sub

    ''' <summary>
    ''' Toggles the LV2 search-hit list below the main text. It always hides RTF6, RTF3 and Panel1
    ''' first. It then either closes the list and gives the full height back to Web or RTF1, or
    ''' reopens it and splits the height between RTF1 and LV2.
    ''' </summary>
    Private Sub Button146_Click(sender As Object, e As EventArgs) Handles Button146.Click
        RTF6.Visible = False
        RTF3.Visible = False
        Panel1.Visible = False
        If LV2.Visible Then
            ' When StrongNum is True the list stays on screen, but the height below is still reset
            ' as though it had closed.
            If StrongNum = False Then 'Test for strongs numbers collapse hits
                LV2.Visible = False
            End If
            ' Linear chooses the view to resize: Web when True, RTF1 otherwise.
            If Linear Then
                Web.Height = Me.ClientRectangle.Height - 27
            Else
                RTF1.Height = Me.ClientRectangle.Height - 27
            End If
        Else
            ' The list reopens only when it has two or more items. With zero or one item, the main
            ' view gets the full height instead.
            If LV2.Items.Count > 1 Then
                LV2.Visible = True
                Dim iv As Integer = LV2.Items.Count
                If iv < 0 Then
                    LV2.Height = 0
                End If
                ' Each item is given 34 pixels plus a fixed 34, so 3 items give 34 + 102 = 136
                ' pixels.
                If iv > 0 Then
                    LV2.Height = 34 + (34 * iv)
                End If
                ' The list is capped at half of RTF1's height before this resize. With RTF1 at
                ' 400, 20 items would ask for 714 pixels and are cut to 200. CInt rounds halves to
                ' even, so 401 / 2 also gives 200.
                If LV2.Height > RTF1.Height / 2 Then
                    LV2.Height = CInt(RTF1.Height / 2)
                End If
                ' RTF1 then takes the client height minus the list and the 27-pixel strip. LV2 is
                ' pinned to the bottom edge, with the same width as RTF1.
                RTF1.Height = Me.ClientRectangle.Height - LV2.Height - 27
                LV2.Top = Me.ClientRectangle.Height - LV2.Height
                LV2.Width = RTF1.Width
            Else
                If Linear Then
                    Web.Height = Me.ClientRectangle.Height - 27
                Else
                    RTF1.Height = Me.ClientRectangle.Height - 27
                End If
            End If
            ' Focus moves to LV2 in both reopen branches, even when too few items kept the list
            ' hidden, so arrow keys reach LV2_KeyUp.
            LV2.Focus()
        End If
        RTF1.Refresh()
    End Sub

    ''' <summary>
    ''' SaveNote runs before HideNote, so the note is written while it is still shown.
    ''' </summary>
    Private Sub Button76_Click(sender As Object, e As EventArgs) Handles Button76.Click
        SaveNote()
        HideNote()
    End Sub

    ''' <summary>
    ''' Each SOP button clears Allmode, which SopMenu set True, and then hands its two-letter code
    ''' to LoadSop. "AA" is also the code that SopMenu puts in pt.
    ''' </summary>
    Private Sub Button164_Click(sender As Object, e As EventArgs) Handles Button164.Click
        Allmode = False
        LoadSop("AA")
    End Sub
    Private Sub Button91_Click_1(sender As Object, e As EventArgs) Handles Button91.Click
        Allmode = False
        LoadSop("AM")
    End Sub
    Private Sub Button163_Click(sender As Object, e As EventArgs) Handles Button163.Click
        Allmode = False
        LoadSop("CO")
    End Sub
    Private Sub Button162_Click(sender As Object, e As EventArgs) Handles Button162.Click
        Allmode = False
        LoadSop("DA")
    End Sub
    Private Sub Button161_Click(sender As Object, e As EventArgs) Handles Button161.Click
        Allmode = False
        LoadSop("GC")
    End Sub
    Private Sub Button160_Click(sender As Object, e As EventArgs) Handles Button160.Click
        Allmode = False
        LoadSop("ED")
    End Sub
    Private Sub Button159_Click(sender As Object, e As EventArgs) Handles Button159.Click
        Allmode = False
        LoadSop("EV")
    End Sub
    Private Sub Button158_Click(sender As Object, e As EventArgs) Handles Button158.Click
        Allmode = False
        LoadSop("EW")
    End Sub
    Private Sub Button157_Click(sender As Object, e As EventArgs) Handles Button157.Click
        Allmode = False
        LoadSop("HS")
    End Sub
    Private Sub Button156_Click(sender As Object, e As EventArgs) Handles Button156.Click
        Allmode = False
        LoadSop("LP")
    End Sub
    Private Sub Button155_Click(sender As Object, e As EventArgs) Handles Button155.Click
        Allmode = False
        LoadSop("LS")
    End Sub
    Private Sub Button154_Click(sender As Object, e As EventArgs) Handles Button154.Click
        Allmode = False
        LoadSop("MB")
    End Sub
    Private Sub Button153_Click(sender As Object, e As EventArgs) Handles Button153.Click
        Allmode = False
        LoadSop("MH")
    End Sub
    Private Sub Button152_Click(sender As Object, e As EventArgs) Handles Button152.Click
        Allmode = False
        LoadSop("PP")
    End Sub
    Private Sub Button151_Click(sender As Object, e As EventArgs) Handles Button151.Click
        Allmode = False
        LoadSop("PK")
    End Sub
    Private Sub Button150_Click(sender As Object, e As EventArgs) Handles Button150.Click
        Allmode = False
        LoadSop("SC")
    End Sub
    Private Sub Button144_Click(sender As Object, e As EventArgs) Handles Button144.Click
        Allmode = False
        LoadSop("SG")
    End Sub
    Private Sub Button149_Click(sender As Object, e As EventArgs) Handles Button149.Click
        Allmode = False
        LoadSop("SJ")
    End Sub
    Private Sub Button145_Click(sender As Object, e As EventArgs) Handles Button145.Click
        Allmode = False
        LoadSop("SP")
    End Sub
    Private Sub Button147_Click(sender As Object, e As EventArgs) Handles Button147.Click
        Allmode = False
        LoadSop("TC")
    End Sub
    Private Sub Button148_Click(sender As Object, e As EventArgs) Handles Button148.Click
        Allmode = False
        LoadSop("WF")
    End Sub
    Private Sub Button138_Click(sender As Object, e As EventArgs) Handles Button138.Click
        Allmode = False
        LoadSop("BE")
    End Sub
    Private Sub Button137_Click(sender As Object, e As EventArgs) Handles Button137.Click
        Allmode = False
        LoadSop("BT")
    End Sub
    ''' <summary>
    ''' Button123 and Button122 both pass "GB", so either button loads the same code.
    ''' </summary>
    Private Sub Button123_Click(sender As Object, e As EventArgs) Handles Button123.Click
        Allmode = False
        LoadSop("GB")
    End Sub

    Private Sub Button97_Click(sender As Object, e As EventArgs) Handles Button97.Click
        Allmode = False
        LoadSop("PR")
    End Sub
    Private Sub Button95_Click(sender As Object, e As EventArgs) Handles Button95.Click
        Allmode = False
        LoadSop("PT")
    End Sub
    ''' <summary>
    ''' RH, ST, LT and MS are the only codes whose buttons zero AllCount. They do it after LoadSop
    ''' returns, so the count is 0 afterwards whatever LoadSop left in it. These four codes match
    ''' the RHmode, STmode, LTmode and MSmode flags that both menus reset.
    ''' </summary>
    Private Sub Button94_Click(sender As Object, e As EventArgs) Handles Button94.Click
        Allmode = False
        LoadSop("RH")
        AllCount = 0
    End Sub
    Private Sub Button89_Click(sender As Object, e As EventArgs) Handles Button89.Click
        Allmode = False
        LoadSop("ST")
        AllCount = 0
    End Sub
    Private Sub Button88_Click(sender As Object, e As EventArgs) Handles Button88.Click
        Allmode = False
        LoadSop("SW")
    End Sub
    Private Sub Button86_Click(sender As Object, e As EventArgs) Handles Button86.Click
        Allmode = False
        LoadSop("YI")
    End Sub

    Private Sub Button87_Click(sender As Object, e As EventArgs) Handles Button87.Click
        Allmode = False
        LoadSop("LT")
        AllCount = 0
    End Sub
    Private Sub Button165_Click_1(sender As Object, e As EventArgs) Handles Button165.Click
        Allmode = False
        LoadSop("MS")
        AllCount = 0
    End Sub

    Private Sub Button143_Click(sender As Object, e As EventArgs) Handles Button143.Click 'admin
        Allmode = False
        LoadSop("AD")
    End Sub
    Private Sub Button142_Click(sender As Object, e As EventArgs) Handles Button142.Click 'invisible
        Allmode = False
        LoadSop("AV")
    End Sub
    Private Sub Button140_Click(sender As Object, e As EventArgs) Handles Button140.Click
        Allmode = False
        LoadSop("AG")
    End Sub
    Private Sub Button139_Click(sender As Object, e As EventArgs) Handles Button139.Click
        Allmode = False
        LoadSop("AC")
    End Sub
    Private Sub Button134_Click(sender As Object, e As EventArgs) Handles Button134.Click
        Allmode = False
        LoadSop("AY")
    End Sub
    Private Sub Button78_Click(sender As Object, e As EventArgs) Handles Button78.Click
        Allmode = False
        LoadSop("BA")
    End Sub
    Private Sub Button133_Click(sender As Object, e As EventArgs) Handles Button133.Click
        Allmode = False
        LoadSop("BS")
    End Sub
    Private Sub Button132_Click(sender As Object, e As EventArgs) Handles Button132.Click
        Allmode = False
        LoadSop("BU")
    End Sub
    Private Sub Button141_Click(sender As Object, e As EventArgs) Handles Button141.Click
        Allmode = False
        LoadSop("CA")
    End Sub
    Private Sub Button135_Click(sender As Object, e As EventArgs) Handles Button135.Click
        Allmode = False
        LoadSop("CE")
    End Sub
    Private Sub Button130_Click(sender As Object, e As EventArgs) Handles Button130.Click
        Allmode = False
        LoadSop("CN")
    End Sub
    Private Sub Button129_Click(sender As Object, e As EventArgs) Handles Button129.Click
        Allmode = False
        LoadSop("CR")
    End Sub
    Private Sub Button131_Click(sender As Object, e As EventArgs) Handles Button131.Click
        Allmode = False
        LoadSop("CG")
    End Sub
    Private Sub Button136_Click(sender As Object, e As EventArgs) Handles Button136.Click
        Allmode = False
        LoadSop("CU")
    End Sub
    Private Sub Button128_Click(sender As Object, e As EventArgs) Handles Button128.Click
        Allmode = False
        LoadSop("DS")
    End Sub
    Private Sub Button127_Click(sender As Object, e As EventArgs) Handles Button127.Click
        Allmode = False
        LoadSop("EC")
    End Sub
    Private Sub Button126_Click(sender As Object, e As EventArgs) Handles Button126.Click
        Allmode = False
        LoadSop("EM")
    End Sub
    Private Sub Button125_Click(sender As Object, e As EventArgs) Handles Button125.Click
        Allmode = False
        LoadSop("FP")
    End Sub
    Private Sub Button124_Click(sender As Object, e As EventArgs) Handles Button124.Click
        Allmode = False
        LoadSop("GA")
    End Sub
    Private Sub Button122_Click(sender As Object, e As EventArgs) Handles Button122.Click
        Allmode = False
        LoadSop("GB")
    End Sub
    Private Sub Button120_Click(sender As Object, e As EventArgs) Handles Button120.Click
        Allmode = False
        LoadSop("GH")
    End Sub
    Private Sub Button119_Click(sender As Object, e As EventArgs) Handles Button119.Click
        Allmode = False
        LoadSop("GM")
    End Sub
    Private Sub Button118_Click(sender As Object, e As EventArgs) Handles Button118.Click
        Allmode = False
        LoadSop("GT")
    End Sub
    Private Sub Button121_Click(sender As Object, e As EventArgs) Handles Button121.Click
        Allmode = False
        LoadSop("GS")
    End Sub
    Private Sub Button117_Click(sender As Object, e As EventArgs) Handles Button117.Click
        Allmode = False
        LoadSop("HR")
    End Sub
    Private Sub Button116_Click(sender As Object, e As EventArgs) Handles Button116.Click
        Allmode = False
        LoadSop("HM")
    End Sub
    Private Sub Button115_Click(sender As Object, e As EventArgs) Handles Button115.Click
        Allmode = False
        LoadSop("IR")
    End Sub
    Private Sub Button114_Click(sender As Object, e As EventArgs) Handles Button114.Click
        Allmode = False
        LoadSop("LU")
    End Sub
    Private Sub Button113_Click(sender As Object, e As EventArgs) Handles Button113.Click
        Allmode = False
        LoadSop("ME")
    End Sub
    Private Sub Button112_Click(sender As Object, e As EventArgs) Handles Button112.Click
        Allmode = False
        LoadSop("MM")
    End Sub
    Private Sub Button111_Click(sender As Object, e As EventArgs) Handles Button111.Click
        Allmode = False
        LoadSop("MG")
    End Sub
    Private Sub Button110_Click(sender As Object, e As EventArgs) Handles Button110.Click
        Allmode = False
        LoadSop("MN")
    End Sub
    Private Sub Button109_Click(sender As Object, e As EventArgs) Handles Button109.Click
        Allmode = False
        LoadSop("MW")
    End Sub
    Private Sub Button108_Click(sender As Object, e As EventArgs) Handles Button108.Click
        Allmode = False
        LoadSop("MR")
    End Sub
    Private Sub Button107_Click(sender As Object, e As EventArgs) Handles Button107.Click
        Allmode = False
        LoadSop("NR")
    End Sub
    Private Sub Button106_Click(sender As Object, e As EventArgs) Handles Button106.Click 'new souls
        Allmode = False
        LoadSop("NS")
    End Sub
    Private Sub Button105_Click(sender As Object, e As EventArgs) Handles Button105.Click
        Allmode = False
        LoadSop("NY")
    End Sub
    Private Sub Button104_Click(sender As Object, e As EventArgs) Handles Button104.Click
        Allmode = False
        LoadSop("NP")
    End Sub
    Private Sub Button103_Click(sender As Object, e As EventArgs) Handles Button103.Click
        Allmode = False
        LoadSop("NI")
    End Sub
    Private Sub Button102_Click(sender As Object, e As EventArgs) Handles Button102.Click
        Allmode = False
        LoadSop("NU")
    End Sub
    Private Sub Button101_Click(sender As Object, e As EventArgs) Handles Button101.Click
        Allmode = False
        LoadSop("OL")
    End Sub
    Private Sub Button100_Click(sender As Object, e As EventArgs) Handles Button100.Click
        Allmode = False
        LoadSop("OW")
    End Sub
    Private Sub Button99_Click(sender As Object, e As EventArgs) Handles Button99.Click
        Allmode = False
        LoadSop("PH")
    End Sub
    Private Sub Button98_Click(sender As Object, e As EventArgs) Handles Button98.Click
        Allmode = False
        LoadSop("PU")
    End Sub
    Private Sub Button96_Click(sender As Object, e As EventArgs) Handles Button96.Click
        Allmode = False
        LoadSop("RP")
    End Sub
    Private Sub Button93_Click(sender As Object, e As EventArgs) Handles Button93.Click
        Allmode = False
        LoadSop("SA")
    End Sub
    Private Sub Button92_Click(sender As Object, e As EventArgs) Handles Button92.Click
        Allmode = False
        LoadSop("SF")
    End Sub
    Private Sub Button90_Click(sender As Object, e As EventArgs) Handles Button90.Click
        Allmode = False
        LoadSop("SS")
    End Sub
    Private Sub Button79_Click(sender As Object, e As EventArgs) Handles Button79.Click
        Allmode = False
        LoadSop("TI")
    End Sub
    Private Sub Button80_Click(sender As Object, e As EventArgs) Handles Button80.Click
        Allmode = False
        LoadSop("TM")
    End Sub
    Private Sub Button81_Click(sender As Object, e As EventArgs) Handles Button81.Click
        Allmode = False
        LoadSop("VI")
    End Sub
    Private Sub Button84_Click(sender As Object, e As EventArgs) Handles Button84.Click
        Allmode = False
        LoadSop("WB")
    End Sub
    Private Sub Button82_Click(sender As Object, e As EventArgs) Handles Button82.Click
        Allmode = False
        LoadSop("WI")
    End Sub
    Private Sub Button83_Click(sender As Object, e As EventArgs) Handles Button83.Click
        Allmode = False
        LoadSop("WM")
    End Sub
    Private Sub Button85_Click(sender As Object, e As EventArgs) Handles Button85.Click
        Allmode = False
        LoadSop("WR")
    End Sub
    ''' <summary>
    ''' Lets the RTF4 reference list be browsed with the keyboard. Escape closes the list, and Up or
    ''' Down passes the reference on the caret's new line to FindRef.
    ''' </summary>
    Private Sub RTF4_KeyUp(sender As Object, e As KeyEventArgs) Handles RTF4.KeyUp
        Dim line As String = ""
        If e.KeyCode = Keys.Escape Then
            RTF4.Visible = False
            ' Only the width is restored, to the client width minus 62, the same value HideMenus
            ' uses.
            RTF1.Width = Me.ClientRectangle.Width - 62
            Return
        End If
        If e.KeyCode = Keys.Down Then
            Dim iv As Integer = RTF4.GetFirstCharIndexOfCurrentLine()
            ' KeyUp fires after the caret has already moved, so the caret's line is the one to open.
            line = RTF4.Lines(RTF4.GetLineFromCharIndex(RTF4.SelectionStart))
            ' Example: in "Gen 1:1] In the beginning" the "]" is at position 8, so the kept text
            ' is "Gen 1:1]".
            Dim endpos As Integer = InStr(line, "]")
            ' InStr is 1-based, so a length of endpos keeps everything up to and including the "]". If
            ' there is no "]", endpos is 0 and the line becomes empty.
            line = line.Substring(0, endpos)
        End If
        If e.KeyCode = Keys.Up Then
            Dim iv As Integer = RTF4.GetFirstCharIndexOfCurrentLine()
            ' On the first line, the word above the references, the next line is read instead.
            line = RTF4.Lines(RTF4.GetLineFromCharIndex(RTF4.SelectionStart) + If(iv = 0, 1, 0))
            Dim endpos As Integer = InStr(line, "]")
            line = line.Substring(0, endpos)
            If iv = 0 Then
                RTF4.Select(RTF4.GetFirstCharIndexFromLine((RTF4.GetLineFromCharIndex(iv) + 1)), endpos)
                RTF4.ScrollToCaret()
                Return
            End If
        End If
        ' Keys other than Escape, Up and Down leave line empty, and FindRef is still called with
        ' that empty string.
        FindRef(line)
    End Sub
    ''' <summary>
    ''' Opens the bookmark on the caret's line in RTF4. FindBM loads it, the reference before "]" is
    ''' found in the loaded text, and RTF1 scrolls there while focus goes back to RTF4. Nothing
    ''' happens when RTF4 is empty.
    ''' </summary>
    Private Sub ShowBM()
        If RTF4.Text <> "" Then
            Dim line As String = RTF4.Lines(RTF4.GetLineFromCharIndex(RTF4.SelectionStart))
            Dim endpos, iv As Integer
            ' A blank line, such as one after the last bookmark, is not opened. Instead, the line
            ' above is highlighted up to its "]" and the method returns.
            If line = "" Then
                line = RTF4.Lines((RTF4.GetLineFromCharIndex(RTF4.SelectionStart) - 1))
                endpos = InStr(line, "]")
                iv = RTF4.GetFirstCharIndexOfCurrentLine()
                RTF4.Select(RTF4.GetFirstCharIndexFromLine((RTF4.GetLineFromCharIndex(iv) - 1)), endpos)
                RTF4.ScrollToCaret()
                Return
            End If
            ' The blank-line check above guarantees at least one character, so Substring(0, 1) has
            ' a character to read. A leading "." marks a bookmark that sets Strongs, and the dot
            ' is removed before the line is used.
            If line.Substring(0, 1) = "." Then
                Strongs = True
                line = line.Substring(1)
            Else
                Strongs = False
            End If
            ' The whole line, without any dot, is highlighted before FindBM loads it.
            iv = RTF4.GetFirstCharIndexOfCurrentLine()
            RTF4.Select(iv, line.Length)
            RTF4.ScrollToCaret()
            FindBM(line)
            ' After FindBM, Button146 becomes visible so the hit list can be toggled, and RTF1's
            ' selection is reset to its start before the position is looked up.
            Button146.Visible = True
            RTF1.Select(0, 0)
            RTF3.Visible = False
            Panel1.Visible = False
            RTF4.Focus()
            RTF1.Visible = True
            endpos = InStr(line, "]")
            ' Every bookmark line needs a "]". endpos - 1 keeps only the text before it, so "Gen
            ' 1:1]..." becomes "Gen 1:1". Without a "]", endpos is 0 and Substring throws.
            line = line.Substring(0, endpos - 1)
            ' results is read after FindBM has run, so it holds RTF1's text as FindBM left it.
            Dim results As String = RTF1.Text
            ' A colon marks a Bible reference, which goes to GetKjvParid with the "]" position.
            ' Any other bookmark is located by searching for its text.
            If InStr(line, ":") > 0 Then
                GetKjvParid(endpos, False)
            Else
                ' The first two characters choose the text to search: "Lt" uses LTtext, "Ms" uses
                ' MStext, and anything else searches RTF1's text case-sensitively. GetSopParid
                ' receives InStr's 1-based position, or 0 when the text is not found.
                Dim bb As String = line.Substring(0, 2)
                If bb = "Lt" Then
                    endpos = InStr(LTtext, line)
                ElseIf bb = "Ms" Then
                    endpos = InStr(MStext, line)
                Else
                    endpos = InStr(results, line, CompareMethod.Binary)
                End If
                GetSopParid(endpos)
            End If
            ' RTF1's caret moves to fpt, which is read only after the lookup call above. Focus
            ' then returns to RTF4, with a selection as long as the trimmed reference starting at
            ' the caret line's first character.
            RTF1.SelectionStart = fpt
            RTF1.ScrollToCaret()
            RTF4.Focus()
            iv = RTF4.GetFirstCharIndexOfCurrentLine()
            RTF4.Select(iv, line.Length)
            RTF4.ScrollToCaret()
        End If
    End Sub

    ''' <summary>
    ''' KeyUp fires after the ListView selection has moved, so Up and Down both call ShowHit for the
    ''' newly selected hit. Escape closes the list, gives RTF1 the full height less 27 pixels, and
    ''' clears both the search box and HITsrch.
    ''' </summary>
    Private Sub LV2_KeyUp(sender As Object, e As KeyEventArgs) Handles LV2.KeyUp
        If e.KeyCode = Keys.Down Then
            ShowHit()
        End If
        If e.KeyCode = Keys.Up Then
            ShowHit()
        End If
        If e.KeyCode = Keys.Escape Then
            LV2.Visible = False
            RTF1.Height = Me.ClientRectangle.Height - 27
            TextBox1.Text = ""
            HITsrch = ""
        End If
    End Sub
    ''' <summary>
    ''' ShowHit runs while Allmode still has its earlier value; Allmode is cleared only afterwards.
    ''' </summary>
    Private Sub LV2_Click(sender As Object, e As EventArgs) Handles LV2.Click
        ShowHit()
        Allmode = False
    End Sub

    ''' <summary>
    ''' These draw handlers run only when the list view is owner-drawn. Each header is filled with a
    ''' colour and then its text is drawn on top, while DrawDefault = True leaves the rows to
    ''' standard drawing.
    ''' </summary>
    Private Sub LV3_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles LV3.DrawColumnHeader
        e.Graphics.FillRectangle(Brushes.LightBlue, e.Bounds)
        e.DrawText()
    End Sub
    Private Sub LV3_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles LV3.DrawItem
        e.DrawDefault = True

    End Sub

    ''' <summary>
    ''' LV2's headers use Cornsilk, while LV1 and LV3 use LightBlue.
    ''' </summary>
    Private Sub LV2_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles LV2.DrawColumnHeader
        e.Graphics.FillRectangle(Brushes.Cornsilk, e.Bounds)
        e.DrawText()
    End Sub
    Private Sub LV2_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles LV2.DrawItem
        e.DrawDefault = True
    End Sub

    Private Sub LV1_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles LV1.DrawColumnHeader
        e.Graphics.FillRectangle(Brushes.LightBlue, e.Bounds)
        e.DrawText()
    End Sub
    Private Sub LV1_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles LV1.DrawItem
        e.DrawDefault = True
    End Sub
End Class
