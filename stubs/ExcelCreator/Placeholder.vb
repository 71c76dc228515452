' Stand-in placeholder: filled by its own issue.
Namespace ExcelCreatorStandIn
    Friend Module Placeholder
    End Module
End Namespace
