' Stand-in for the maker's updater program (Uleupdata.exe): it only says what it is and exits.
Module Updater
    Sub Main()
        Console.WriteLine("Stand-in updater of the lyric tools suite: there is nothing to update.")
    End Sub
End Module
