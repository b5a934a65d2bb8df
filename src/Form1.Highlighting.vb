Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub AddBM(fn As String, str As String)
        Dim s1 As String
        Dim ibm As Integer = 0
        Dim isp As Integer = 0
        Dim ipt As Integer = 0
        Dim s2 As String
        Dim s3 As String

        Try
            ' Opened only to test that the file can be read. A missing file shows a message and
            ' adds nothing.
            Dim x As New System.IO.StreamReader(Application.StartupPath & "\" & indexPath & "\" & fn & ".oat")
            x.Close()

        Catch ex As Exception
            MsgBox(fn & ".oat file missing in " & indexPath & " folder")
            Exit Sub
        End Try
        Dim reader As New System.IO.StreamReader(Application.StartupPath & "\" & indexPath & "\" & fn & ".oat")
        Do While reader.EndOfStream = False
            s1 = reader.ReadLine
            ibm = InStr(s1, "BM")

            If ibm > 0 Then
                ipt = InStr(s1, "]")
                ' s3 is the parid prefix through "]". With no "]" it is empty.
                s3 = s1.Substring(0, ipt)
                s3 = s3.Replace(" ", "")
                ' InStr is 1-based, so Substring(ibm + 1) starts right after "BM". The same holds
                ' further down.
                s1 = s1.Substring(ibm + 1)
                s1 = s1.Replace("<R>", "...")

                Do While s1.Length > 0
                    isp = InStr(s1, " ")
                    If isp > 0 Then
                        s2 = s1.Substring(0, isp - 1)
                        s1 = s1.Substring(isp)
                    Else
                        s2 = s1
                    End If
                    If str = "" Then
                        ' When str is empty, each distinct word is listed once, because Find
                        ' returns -1 only for a whole word not yet in RTF4.
                        isp = RTF4.Find(s2, RichTextBoxFinds.WholeWord)
                        If isp < 0 Then
                            If s2 = "" Then
                                RTF4.AppendText(s1 & vbCrLf)
                            Else
                                RTF4.AppendText(s2 & vbCrLf)
                            End If
                        End If
                    End If
                    If str = s2 Then
                        ' A matching word appends the parid and the rest of the line. KJSS parids
                        ' get a leading ".".
                        If fn = "KJSS" And Not s3.StartsWith(".") Then s3 = "." & s3
                        RTF4.AppendText(s3 & " " & s1 & vbCrLf)
                        CountAll += 1
                    End If
                    ibm = InStr(s1, "BM")
                    If ibm = 0 Then Exit Do
                    s1 = s1.Substring(ibm + 1)
                Loop
            End If
        Loop


        reader.Close()
        RTF4.Select(0, 0)
    End Sub


    Private Sub Button91_Click(sender As Object, e As EventArgs)
        Allmode = True : LTmode = False : MSmode = False : KjvMode = False : SopMode = False
        Label1.Text = "All SOP Content"
        Label1.Visible = True
        Label1.Refresh()
        ' "[AA]" to "[ZZ]" spans every parid.
        lastpt = "[AA]" : lastnd = "[ZZ]" : pt = lastpt : nd = lastnd
    End Sub


    Private Sub RTF1_DoubleClick(sender As Object, e As EventArgs) Handles RTF1.DoubleClick

        'user double click text in RTF1 so show highlights
        'read current data for sop file from MPT index file into hndx
        Dim s As String, ipt As Integer, inx As Integer
        Dim ipt2 As Integer, ist As Integer, ilt As Integer
        Dim ibase As Integer, itmp As Integer

        hs = "" 'highlight string "iPT,iLT,c" found in hndx

        s = RTF1.SelectedText 'get current selection
        If Strongs Then 'strongs data stored at end of KJV file
            ShowStrongs(s)
            DoLayout()
            Exit Sub
        End If

        'hndx holds the current oats file
        If KjvMode Then
            s = "KJ"
        Else
            s = GetIndex(pt)
        End If

        Dim reader As New System.IO.StreamReader(Application.StartupPath & "\" & indexPath & "\" & s & ".oat")
        hndx = reader.ReadToEnd()
        reader.Close()
        searching = False


        'parid for hightlights always KJ (use KjvMode for Bible view)
        'but parid for RTF1.SelectedText return sop# in SopMode
        'we kluge parid's for infographic here using pt for sub panel

        itmp = RTF1.SelectionStart
        If KjvMode Then
            curpar = pt & GetKjvParid(RTF1.SelectionStart, False)
            curpar = curpar.Replace("|", "]")
            ibase = fpt + curpar.Length
        Else
            curpar = GetSopParid(RTF1.SelectionStart)
            ibase = fpt
        End If

        'sop/slt pt/nd includes spaces that Oats files parids do not 
        'kluge as bandaid here to show minimal code changes for ptedit
        '"[AA BC]" becomes "[AABC]" 
        curpar = curpar.Replace(" ", "")
        itmp -= fpt

        'look for highlights applied to this parid
        inx = InStr(hndx, curpar)

        ' A paragraph with no index entry gets no selection, and HiEdit is left unchanged.
        If inx = 0 Then Exit Sub
        ipt = InStr(inx, hndx, vbCrLf)
        ' An entry on the file's last line, with no line break after it, is given one.
        If ipt = 0 Then hndx &= vbCrLf : ipt = hndx.Length - 1
        firstndx = hndx.Substring(0, inx - 1)
        lastndx = hndx.Substring(ipt + 1)

        ' Keeps only this paragraph's entry, from its parid up to its CrLf. firstndx and lastndx
        ' hold the text before and after that entry.
        hndx = hndx.Substring(inx - 1, ipt - inx)

        inx = InStr(hndx, "]")
        hndx = hndx.Substring(inx) 'trim parid off front of index

        'look for iPT, iLT, coLor pairs in hndx, ';' separates pairs
        inx = 1
        Do While inx < hndx.Length
            ipt = InStr(inx, hndx, ",")
            If ipt = 0 Then Exit Do
            s = hndx.Substring(inx - 1, ipt - inx)

            ' A start field longer than four characters ends the scan.
            If s.Length > 4 Then Exit Do
            hs = s & ","
            ist = Convert.ToInt32(s) 'get start pt of highlight
            inx = ipt

            ipt2 = InStr(inx + 1, hndx, ",") '2nd comma markes len
            s = hndx.Substring(inx, ipt2 - inx - 1) 'get len
            bgc = hndx.Substring(ipt2, 1) 'get rtf color string
            ' hs is rebuilt as "start,len," followed by the colour character and the one after it.
            hs &= s & "," & hndx.Substring(ipt2, 2) 'reconstruct highligth string

            ilt = Convert.ToInt32(s) 'get length of highlight

            'stop looking if mouse is on current highlight
            If itmp > ist - 2 And itmp < ist + ilt Then Exit Do

            'look for next highlight
            inx = InStr(ipt2, hndx, ";") + 1
            ' Stops at the last entry (no ";" after it), near the end of the entry or at an "NT;"
            ' marker.
            If inx = 1 OrElse inx > hndx.Length - 3 OrElse hndx.Substring(inx - 1, 3) = "NT;" Then Exit Do
        Loop

        ' The hit test reaches one character before the highlight. With ist 10 and ilt 5, itmp
        ' from 9 to 14 hits.
        If itmp > ist - 2 And itmp < ist + ilt Then
            If KjvMode Then
                ipt2 = -curpar.Length
            Else
                ipt2 = -1
            End If
            ' In KjvMode, ibase added curpar.Length before spaces were removed, and ipt2 takes off
            ' the trimmed length. Otherwise the start is fpt + ist - 1.
            RTF1.SelectionStart = ibase + ist + ipt2
            RTF1.SelectionLength = ilt
            HiEdit = True
        Else
            ' No highlight is under the cursor, so DELALL marks this and the whole paragraph from
            ' fpt to cpt is selected instead.
            HiEdit = True
            hs = "DELALL"

            If KjvMode Then
                RTF1.SelectionStart = fpt + curpar.Length - 2
                RTF1.SelectionLength = cpt - fpt - curpar.Length + 1
            Else
                RTF1.SelectionStart = fpt + 1
                RTF1.SelectionLength = cpt - fpt - curpar.Length - 3
            End If
        End If

        ' Pink shows that this paragraph's index entry has content.
        If hndx.Length > 0 Then Button8.BackColor = Color.HotPink
    End Sub

End Class
