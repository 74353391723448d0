' Stand-in for the maker's touch-panel library PanelTactil, which can't be had. The forms only
' declare these types and call none of their members.
Namespace PanelTactil

    Public Class PanelTactil
    End Class

    Public Class ObjetoPanel
    End Class

End Namespace
