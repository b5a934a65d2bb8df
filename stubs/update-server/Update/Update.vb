' Stand-in for the maker's updater, which is not rebuilt. The program downloads it next to
' BibleVB.exe and runs it from the Install link; it installs nothing and only notes in
' Update.log, beside itself, that it was run.
Module Update
    Sub Main()
        Dim dir = IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location)
        IO.File.AppendAllText(IO.Path.Combine(dir, "Update.log"), "Update stand-in run " & DateTime.Now.ToString("s") & Environment.NewLine)
    End Sub
End Module
