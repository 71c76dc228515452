' Stand-in placeholder: filled by its own issue.
Namespace ElTabelleStandIn
    Friend Module Placeholder
    End Module
End Namespace
