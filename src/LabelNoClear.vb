''' <summary>
''' A Label subclass that adds no members of its own.
''' </summary>
Public Class LabelNoClear
    Inherits Label


End Class
