' Stand-in for the report engine's shared enums (CrystalDecisions.Shared): only the paper size the program sets.
Namespace Global.CrystalDecisions.Shared

    Public Enum PaperSize
        DefaultPaperSize = 0
        PaperA4 = 9
    End Enum

End Namespace
