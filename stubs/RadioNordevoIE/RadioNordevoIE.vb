' Stand-in for RadioNordevoIE.exe, the companion program that downloads the songs and fills the
' player's queue in the dirplayer folder; it is not part of this repository. The player requires
' the file in dirplayer, starts it (Form1_Load, Timer9) and kills it when it closes: this one
' starts and ends.
Module RadioNordevoIE

    Sub Main()
    End Sub

End Module
