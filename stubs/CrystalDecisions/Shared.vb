' Stand-in for the outside report engine (Crystal Reports): the shared types the program names.
Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        PortableDocFormat
    End Enum

End Namespace
