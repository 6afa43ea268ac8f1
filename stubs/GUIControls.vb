' Stand-in for the POS's control library ZalviBex.GUIControls.
Namespace ZalviBex.GUIControls

    Public Interface IButtonEx
    End Interface

    Public Class WinButtonEx
        Inherits Button
        Public Property ButtonEx As IButtonEx
    End Class

    Public Class WinTextBoxControl
        Inherits TextBox
        Public Property KeyNavigation As Boolean
    End Class

End Namespace
