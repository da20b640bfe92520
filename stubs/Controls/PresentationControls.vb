' Stand-in for the PresentationControls check-list helper: only the type names the forms declare.
Namespace PresentationControls

    Public Class ListSelectionWrapper(Of T)
    End Class

End Namespace

Namespace WindowsApplication1

    Public Interface IColumn
    End Interface

End Namespace
