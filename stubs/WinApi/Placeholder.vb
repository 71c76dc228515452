' Stand-in placeholder: filled by its own issue.
Namespace WinApiStandIn
    Friend Module Placeholder
    End Module
End Namespace
