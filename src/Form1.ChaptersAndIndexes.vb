' Handles chapter paging, the Hebrew/Greek interlinear toggles, the Strong's text switch and the
' index folders chosen through ComboBox1. Paging and the toggles mostly end by passing a key such
' as "Luk 3" to Interlinear, built from the shared biblebook and biblechap fields. The index
' handlers share indexPath with ComboBox1. Pressing Enter in the combo decides whether the typed
' name is an existing folder. Button171 copies the index folder to that name and Button172 renames
' the current one, and both then reload the list with LoadCombo.
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Maps a three-letter book code to its chapter count with an exact string match, for example
    ''' "Psa" gives 150.
    ''' </summary>
    Private Function Chapters(ByVal bb As String) As Integer
        Dim chaps As Integer
        Select Case bb
            Case "Gen" : chaps = 50
            Case "Exo" : chaps = 40
            Case "Lev" : chaps = 27
            Case "Num" : chaps = 36
            Case "Deu" : chaps = 34
            Case "Jos" : chaps = 24
            Case "Jdg" : chaps = 21
            Case "Rth" : chaps = 4
            Case "1Sa" : chaps = 31
            Case "2Sa" : chaps = 24
            Case "1Ki" : chaps = 22
            Case "2Ki" : chaps = 25
            Case "1Ch" : chaps = 29
            Case "2Ch" : chaps = 36
            Case "Ezr" : chaps = 10
            Case "Neh" : chaps = 13
            Case "Est" : chaps = 10
            Case "Job" : chaps = 42
            Case "Psa" : chaps = 150
            Case "Pro" : chaps = 31
            Case "Ecc" : chaps = 12
            Case "Sos" : chaps = 8
            Case "Isa" : chaps = 66
            Case "Jer" : chaps = 52
            Case "Lam" : chaps = 5
            Case "Eze" : chaps = 48
            Case "Dan" : chaps = 12
            Case "Hos" : chaps = 14
            Case "Joe" : chaps = 3
            Case "Amo" : chaps = 9
            Case "Oba" : chaps = 1
            Case "Jon" : chaps = 4
            Case "Mic" : chaps = 7
            Case "Nah" : chaps = 3
            Case "Hab" : chaps = 3
            Case "Zep" : chaps = 3
            Case "Hag" : chaps = 2
            Case "Zec" : chaps = 14
            Case "Mal" : chaps = 4
            Case "Mat" : chaps = 28
            Case "Mar" : chaps = 16
            Case "Luk" : chaps = 24
            Case "Joh" : chaps = 21
            Case "Act" : chaps = 28
            Case "Rom" : chaps = 16
            Case "1Co" : chaps = 16
            Case "2Co" : chaps = 13
            Case "Gal" : chaps = 6
            Case "Eph" : chaps = 6
            Case "Php" : chaps = 4
            Case "Col" : chaps = 4
            Case "1Th" : chaps = 5
            Case "2Th" : chaps = 3
            Case "1Ti" : chaps = 6
            Case "2Ti" : chaps = 4
            Case "Tit" : chaps = 3
            Case "Phm" : chaps = 1
            Case "Heb" : chaps = 13
            Case "Jam" : chaps = 5
            Case "1Pe" : chaps = 5
            Case "2Pe" : chaps = 3
            Case "1Jn" : chaps = 5
            Case "2Jn" : chaps = 1
            Case "3Jn" : chaps = 1
            Case "Jud" : chaps = 1
            Case "Rev" : chaps = 22
            ' Any code not listed, including an empty string, gives 0.
            Case Else : chaps = 0
        End Select
        Return chaps

    End Function
    Private Sub Button165_Click(sender As Object, e As EventArgs)
        Dim bbc As String
        bbc = biblebook
        ' The decremented value is stored back in biblechap and then joined as text, so "1"
        ' becomes "0" and the key reads "Luk 0".
        biblechap = biblechap - 1
        bbc = bbc + " " + biblechap
        ' Only a step below chapter 1 is handled, and only for the listed books. Gen, Isa, Dan,
        ' Mat and Rev stay at chapter 1, while Mar, Luk, Joh, Act, Rom and 1Co move to the last
        ' chapter of the previous book in that list. For example, biblebook "Luk" with biblechap
        ' "1" gives "Luk 0", which becomes "Mar 16".
        If bbc = "Gen 0" Then
            biblechap = "1"
            bbc = "Gen 1"
        End If
        If bbc = "Isa 0" Then
            biblechap = "1"
            bbc = "Isa 1"
        End If
        If bbc = "Dan 0" Then
            biblechap = "1"
            bbc = "Dan 1"
        End If
        If bbc = "Mat 0" Then
            biblechap = "1"
            bbc = "Mat 1"
        End If
        If bbc = "Mar 0" Then
            biblebook = "Mat"
            biblechap = "28"
            bbc = "Mat 28"
        End If
        If bbc = "Luk 0" Then
            biblebook = "Mar"
            biblechap = "16"
            bbc = "Mar 16"
        End If
        If bbc = "Joh 0" Then
            biblebook = "Luk"
            biblechap = "24"
            bbc = "Luk 24"
        End If
        If bbc = "Act 0" Then
            biblebook = "Joh"
            biblechap = "21"
            bbc = "Joh 21"
        End If
        If bbc = "Rom 0" Then
            biblebook = "Act"
            biblechap = "28"
            bbc = "Act 28"
        End If
        If bbc = "1Co 0" Then
            biblebook = "Rom"
            biblechap = "16"
            bbc = "Rom 16"
        End If
        If bbc = "Rev 0" Then
            biblechap = "1"
            bbc = "Rev 1"
        End If
        Interlinear(bbc)
        ' Moving focus to Web also fires Web_GotFocus, which hides GroupBox4.
        Web.Focus()
    End Sub

    Private Sub Button169_Click(sender As Object, e As EventArgs)
        Dim bbc As String
        bbc = biblebook
        biblechap = biblechap + 1
        bbc = bbc + " " + biblechap
        ' At the ends listed with Exit Sub, biblechap is put back and the handler returns without
        ' calling Interlinear, so the view does not change. For example, at "Dan 12" the step
        ' gives "Dan 13", biblechap returns to "12" and nothing is redrawn.
        If bbc = "Gen 41" Then
            biblechap = "40"
            bbc = "Gen 40"
            Exit Sub
        End If
        If bbc = "Isa 67" Then
            biblechap = "66"
            bbc = "Isa 66"
            Exit Sub
        End If
        If bbc = "Dan 13" Then
            biblechap = "12"
            bbc = "Dan 12"
            Exit Sub
        End If
        ' For Mat through Rom, stepping past the last chapter moves to chapter 1 of the next book
        ' and falls through to the redraw. The later tests no longer match because the key now
        ' names the new book.
        If bbc = "Mat 29" Then
            biblebook = "Mar"
            biblechap = "1"
            bbc = "Mar 1"
        End If
        If bbc = "Mar 17" Then
            biblechap = "1"
            biblebook = "Luk"
            bbc = "Luk 1"
        End If
        If bbc = "Luk 25" Then
            biblechap = "1"
            biblebook = "Joh"
            bbc = "Joh 1"
        End If
        If bbc = "Joh 22" Then
            biblechap = "1"
            biblebook = "Act"
            bbc = "Act 1"
        End If
        If bbc = "Act 29" Then
            biblechap = "1"
            biblebook = "Rom"
            bbc = "Rom 1"
        End If
        If bbc = "Rom 17" Then
            biblechap = "1"
            biblebook = "1Co"
            bbc = "1Co 1"
        End If
        If bbc = "1Co 17" Then
            biblechap = "16"
            bbc = "1Co 16"
            Exit Sub
        End If
        If bbc = "Rev 23" Then
            biblechap = "22"
            bbc = "Rev 22"
            Exit Sub
        End If
        Interlinear(bbc)
        Web.Focus()
    End Sub


    Private Sub Web_GotFocus(sender As Object, e As EventArgs) Handles Web.GotFocus
        GroupBox4.Visible = False
    End Sub

    Private Sub Button170_Click(sender As Object, e As EventArgs) Handles Button170.Click
        ' A yellow back colour means the toggle is on. The button's current caption picks the
        ' flag: "HEBREW" drives Hebrew and any other caption drives Greek.
        If Button170.BackColor = Color.Yellow Then
            Button170.BackColor = Color.White
            If Button170.Text = "HEBREW" Then
                Hebrew = False
            Else
                Greek = False
            End If
        Else
            Button170.BackColor = Color.Yellow
            If Button170.Text = "HEBREW" Then
                Hebrew = True
            Else
                Greek = True
            End If
        End If
        ' The current chapter is redrawn so the changed flag takes effect at once.
        Interlinear(biblebook + " " + biblechap)
    End Sub


    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        Dim tx As String, ts As String, pos As Integer, a() As String
        Dim aa As String
        If e.KeyCode = Keys.Enter Then
            tx = ComboBox1.Text
            aa = ""
            ' Lists the folders directly under the application folder, which are the candidate
            ' index folders.
            a = System.IO.Directory.GetDirectories(Application.StartupPath)
            For i As Integer = 0 To UBound(a)
                ' InStrRev gives the 1-based position of the last separator, and Substring takes
                ' it as a 0-based start, so only the folder name is kept. For example,
                ' "C:\app\kjv" has its last separator at 7, and Substring(7) gives "kjv".
                pos = InStrRev(a(i), IO.Path.DirectorySeparatorChar)
                ts = a(i).Substring(pos)
                ' Names exactly equal to one of these three strings are left out.
                If ts = "image" Or ts = "index " Or ts = "app.publish" Then
                Else

                    ' Each name is followed by one space, so the list reads like "kjv notes ".
                    aa = aa + ts + " "

                End If

            Next

            ' The typed name is tested against the whole names in the joined folder list. An empty
            ' name counts as found.
            If tx <> "" And InStr(" " & aa, " " & tx & " ") = 0 Then
                ' When the typed name is not an existing folder, the panel grows to 280 and the
                ' labels show the current index folder and the typed name. Button171 and Button172
                ' then act on the same ComboBox1 text.
                GroupBox4.Height = 280
                Label18.Text = indexPath
                Label18.Refresh()
                Label19.Text = ComboBox1.Text
                Label19.Refresh()
            Else
                GroupBox4.Visible = False
                If GroupBox1.Visible <> True And GroupBox3.Visible <> True Then
                    RTF1.Visible = True
                    RTF1.Focus()
                End If

                ' Stops the Enter key from being passed on to the combo.
                e.SuppressKeyPress = True
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the panel and shows Button167 again.
            GroupBox4.Visible = False
            Button167.Visible = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' indexPath takes the bare folder name from the combo, and Highlights runs only after this
        ' change.
        indexPath = ComboBox1.Text
        Highlights()
        ' Puts the caret at the start of the text and scrolls there.
        RTF1.Select(0, 0)
        RTF1.ScrollToCaret()
        GroupBox4.Visible = False
        If GroupBox1.Visible <> True And GroupBox3.Visible <> True Then
            RTF1.Focus()
        End If

    End Sub

    Private Sub Button171_Click(sender As Object, e As EventArgs) Handles Button171.Click
        Dim newdir As String = Application.StartupPath + "\" + ComboBox1.Text
        Try
            ' Copies the whole "index" folder. indexPath changes only if the copy succeeds, and
            ' any failure just shows the message.
            My.Computer.FileSystem.CopyDirectory(Application.StartupPath + "\index", newdir)
            indexPath = ComboBox1.Text
        Catch
            MsgBox("Directory not created. May already exist or original index folder not found.")
        End Try

        ' Puts back the 175 height after the 280 set on Enter, then refreshes the folder list.
        GroupBox4.Height = 175
        LoadCombo()
    End Sub

    Private Sub Button172_Click(sender As Object, e As EventArgs) Handles Button172.Click
        Dim s As String = ComboBox1.Text
        ' RenameDirectory takes a new name, not a path. There is no Try here, so if the rename
        ' fails the handler exits before indexPath and the list are updated.
        My.Computer.FileSystem.RenameDirectory(indexPath, s)
        indexPath = s
        GroupBox4.Height = 175
        LoadCombo()
    End Sub

    Private Sub Button173_Click(sender As Object, e As EventArgs) Handles Button173.Click
        ' Nothing happens outside KJV mode.
        If KjvMode = True Then
            LVreset()
            StrongNum = False
            grammar = False
            ' If the interlinear Web view is showing, this returns to the plain KJV text view
            ' first.
            If Web.Visible = True Then
                Button167.Visible = True
                Button9.Visible = True
                Button168.BackColor = Color.BlanchedAlmond
                Button170.Visible = False
                Web.Visible = False
                RTF6.Visible = False
                Linear = False
                Strongs = True
                Label1.Text = "King James Version of the Bible"
                Label1.Refresh()
                Label13.Visible = True
                Button2.Visible = True
                DoLayout()
                RTF1.Focus()
            End If


            ' This colour test runs after the block above, so the button's colour decides the
            ' final Strongs value. Gold turns Strong's numbering on, and BlanchedAlmond turns it
            ' off.
            If Button173.BackColor = Color.BlanchedAlmond Then
                Button173.BackColor = Color.Gold
                Button168.BackColor = Color.BlanchedAlmond
                Linear = False
                Strongs = True
                RTHistory.Visible = False
                DoLayout()
                ' Lets pending layout and paint messages run before the text is reloaded.
                Application.DoEvents()
            Else
                Button173.BackColor = Color.BlanchedAlmond
                Button170.Visible = False
                RTF6.Visible = False
                Strongs = False
            End If

            ' A visible result list is redrawn through ShowHit. Otherwise KJS.oat is read in full
            ' into StrongText on every click, using the system default encoding, and the current
            ' book is reloaded.
            If LV2.Visible = True Then
                ShowHit()
            Else
                Dim reader As StreamReader = New StreamReader(Application.StartupPath + "\KJS.oat", System.Text.Encoding.Default)
                StrongText = reader.ReadToEnd
                reader.Close()
                LoadKjv(biblebook)
            End If

            RTF1.Visible = True
            RTF1.Focus()
        End If
    End Sub

    Private Sub Button77_Click(sender As Object, e As EventArgs) Handles Button77.Click
        Dim html As String = ""
        ' Only acts when Button170 reads "GREEK"; with "HEBREW" the click does nothing.
        If Button170.Text = "GREEK" Then
            If Button77.BackColor = Color.White Then
                Dim reader As StreamReader = My.Computer.FileSystem.OpenTextFileReader(Application.StartupPath & "\Greek.htm")
                ' ReadLine drops the line breaks, so the page text is joined into one string.
                While (reader.EndOfStream <> True)
                    html += reader.ReadLine
                End While
                reader.Close()
                Button77.BackColor = Color.Yellow
                grammar = True
            Else
                ' Turning it off redraws the interlinear chapter and returns before the page is
                ' shown.
                Button77.BackColor = Color.White
                Interlinear(biblebook + " " + biblechap)
                Exit Sub
            End If
            Web.DocumentText = html
            Web.Left = 0
            Web.Top = RTF1.Top
            ' The page fills the client height and the width less 66.
            Web.Width = Me.ClientRectangle.Width - 66
            Web.Height = Me.ClientRectangle.Height
            Web.Visible = True
            Web.BringToFront()

            ' These controls are brought in front of the page so they stay usable over it.
            GroupBox4.BringToFront()
            RTF3.Visible = False
            Panel1.Visible = False
            LV2.Visible = False
            TextBox1.Visible = True
            TextBox1.BringToFront()
            Button166.BringToFront()

        End If


    End Sub

End Class
