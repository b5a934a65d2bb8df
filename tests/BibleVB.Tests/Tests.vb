Module JobTests
    Sub Register()
        Add("J1 start shows the Bible menu with Oats.ini applied", AddressOf StartShowsBibleMenu)
    End Sub

    ' The window is opened once, as the program opens it, and every later test uses it.
    Sub StartShowsBibleMenu()
        F.Show()
        Application.DoEvents()
        Check(F.GroupBox1.Visible, "book menu shown")
        Same("King James Version of the Bible", F.Label1.Text, "title")
        Check(BibleVB.Module1.kjvText.StartsWith("Gen 1:1|"), "kjv.oat loaded")
        Check(BibleVB.Module1.SopText.Contains("[AA1.1]"), "SOP.oat loaded")
        Check(BibleVB.Module1.LTtext <> "" And BibleVB.Module1.StrongText <> "" And BibleVB.Module1.HebrewText <> "", "collections loaded")
        Same(1100, F.Width, "window width from Oats.ini")
        Same(16.0F, F.RTF1.Font.Size, "reader font size from Oats.ini")
        Same("index", BibleVB.Module1.indexPath, "index folder from Oats.ini")
        Same(2, BibleVB.Module1.History.Count, "history from Oats.ini")
    End Sub
End Module
