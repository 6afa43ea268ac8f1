' Stand-in for the POS: its global members and settings, as the dialogs read them.
Imports System.Runtime.CompilerServices

Namespace ZalviBex.Pos

    Public Module myGlobalMembers
        Public g_bnoScanner As Boolean
        ' The card reader's last swipe; the reader is a device, so its caller sets this.
        Public MagCardData As String = ""
    End Module

    Public Module ModBase
        Public Const g_vbNullString As String = ""
    End Module

    Public Module ModTotal
        Public Sub CancelBon()
            Console.WriteLine("BUSINESS receipt voided (CancelBon)")
        End Sub
    End Module

    Public Module Utilities
        <Extension()>
        Public Function ToIcon(ByVal TheBitmap As Bitmap) As Icon
            Return Icon.FromHandle(TheBitmap.GetHicon())
        End Function
    End Module

    Public Class XCONFIG
        Public Shared HOTEL_TASK_INPUT As String = ""
    End Class

    Public Class FctTranslate
        Public Shared language As String = ""
    End Class

    Public Class cnst
        Public Shared XPersNmbr As Integer
    End Class

    Public Class UtilAllPosModuls
        Public Structure adhTypeRect
        End Structure
    End Class

End Namespace
