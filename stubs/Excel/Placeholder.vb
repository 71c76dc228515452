' Stand-in placeholder: filled by its own issue.
Namespace ExcelStandIn
    Friend Module Placeholder
    End Module
End Namespace
