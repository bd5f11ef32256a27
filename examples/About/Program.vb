' Shows the About box; its labels come from this program's assembly information.
Module Program
    Sub Main()
        System.Windows.Forms.Application.Run(New Speaker.About_AlphaSpeaker())
    End Sub
End Module
