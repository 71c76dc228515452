' Stand-in placeholder: filled by its own issue.
Namespace ADODBStandIn
    Friend Module Placeholder
    End Module
End Namespace
