' Shows a confirmation dialog with three entry fields for account, bank and cheque numbers, and
' keeps one shared instance of it. The OK button, the Enter key, the Cancel button and the Esc key
' all go through the numeric FormPayTyp3_KeyPress overload, which records the outcome in AllOK and
' then hides the form. Load sets the icon and logs the form's location string.
Option Strict Off
Option Explicit On

Partial Public Class FormPayTyp3
    Inherits FormBase

    ''' <summary>
    ''' Shared instance handed out by DefInstance; rebuilt whenever it is missing or disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FormPayTyp3
    ''' <summary>
    ''' True only while the DefInstance getter is running the constructor.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As FormPayTyp3
        Get
            ' A disposed form cannot be shown again, so it is replaced rather than returned.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FormPayTyp3
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Protected Overridable Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Code 0 stands for the OK button and is handled the same way as Enter.
        FormPayTyp3_KeyPress(0)
    End Sub

    Protected Overridable Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        FormPayTyp3_KeyPress(Keys.Escape)
    End Sub

    Protected Overridable Sub FormPayTyp3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Asc turns the typed character into its code, so the Esc character gives 27 and Enter
        ' gives 13, which match Keys.Escape and Keys.Return.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        FormPayTyp3_KeyPress(KeyAscii)
    End Sub

    Protected Overridable Sub FormPayTyp3_KeyPress(ByVal KeyAscii As Short)
        ' Esc gives AllOK = False and Enter or 0 gives AllOK = True, and in both cases the form is
        ' hidden. Any other key falls through, so the form stays open and AllOK is unchanged.
        Select Case KeyAscii
            Case Keys.Escape
                AllOK = False
                SetFormVisible(False)
            Case 0, Keys.Return
                AllOK = True
                SetFormVisible(False)
        End Select
    End Sub

    Protected Overridable Sub FormPayTyp3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' If the icon resource cannot be loaded, the error is skipped so that loading still
        ' finishes and the debug line is still written.
        On Error Resume Next
        Me.Icon = My.Resources.appicon.ToIcon

        DebugOutput(getLocationString(g_vbNullString))
    End Sub

    Protected Overridable Sub FormPayTyp3_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        On Error Resume Next
    End Sub

    Protected Overridable Sub szAccountNmbr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles szAccountNmbr.KeyDown

    End Sub

    Protected Overridable Sub szAccountNmbr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles szAccountNmbr.KeyPress

    End Sub

    Protected Overridable Sub szBankNmbr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles szBankNmbr.KeyDown

    End Sub

    Protected Overridable Sub szBankNmbr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles szBankNmbr.KeyPress

    End Sub

    '##ModelId=3CCB5B900165
    Protected Overridable Sub szChequeNmbr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles szChequeNmbr.KeyDown

    End Sub

    Protected Overridable Sub szChequeNmbr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles szChequeNmbr.KeyPress

    End Sub

    '##ModelId=3CCB5B910074
    Protected Overridable Function getLocationString(ByRef actMethode As String) As String
        ' Prefixes the method name with the class name and a dot, for example "FormPayTyp3.X",
        ' before the base class builds its location text.
        Return MyBase.getLocationString("FormPayTyp3" & "." & actMethode)
    End Function

End Class
