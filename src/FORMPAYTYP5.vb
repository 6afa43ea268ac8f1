#Region "Imports"
Imports ZalviBex.Pos.ModTotal
Imports ZalviBex.Pos.ModBase
Imports ZalviBex.GUIControls
#End Region

Partial Public Class FormPayTyp5
    Inherits FormBase

    ''' <summary>
    ''' Holds the shared default form that DefInstance returns.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As FormPayTyp5
    ''' <summary>
    ''' True only while the DefInstance getter runs the constructor, so only that call registers
    ''' itself as the default form.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' A form becomes the default instance only if none exists yet and DefInstance is creating it;
    ''' any other New call makes a separate form that DefInstance never returns.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            End If
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The getter builds a fresh form on first use or after the stored one was disposed, then keeps
    ''' returning that one; the setter stores the given value as is, so setting Nothing makes the
    ''' next get create a new form.
    ''' </summary>
    Public Shared Property DefInstance() As FormPayTyp5
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is raised around the constructor call so New stores the form in the
                ' shared field as well.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FormPayTyp5()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FormPayTyp5)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Cancel calls CancelBon first and then hides the form, whereas OK only hides it.
    ''' </summary>
    Protected Overridable Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        CancelBon()
        SetFormVisible(False)
    End Sub


    ''' <summary>
    ''' Hides the form without calling CancelBon.
    ''' </summary>
    Protected Overridable Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        SetFormVisible(False)
    End Sub

    Protected Overridable Sub FormPayTyp5_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub


    Protected Overridable Sub FormPayTyp5_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

    End Sub

    ''' <summary>
    ''' These key and focus handlers are empty here and Overridable, so a derived form can add
    ''' behaviour to them.
    ''' </summary>
    Protected Overridable Sub szSeqNmbr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles szSeqNmbr.KeyDown

    End Sub

    Protected Overridable Sub szBankNmbr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles szBankNmbr.KeyDown

    End Sub

    Protected Overridable Sub szAccountNmbr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles szAccountNmbr.KeyDown

    End Sub

    Protected Overridable Sub szCardNmbr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles szCardNmbr.KeyDown

    End Sub

    Protected Overridable Sub szDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles szDate.KeyDown

    End Sub


    Protected Overridable Sub szDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles szDate.Leave

    End Sub
    Protected Overridable Sub szSeqNmbr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles szSeqNmbr.KeyPress
        ' Each KeyPress handler marks a typed null character (code 0) as handled so the text box
        ' drops it; every other key passes through.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    Protected Overridable Sub szBankNmbr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles szBankNmbr.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    Protected Overridable Sub szAccountNmbr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles szAccountNmbr.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    Protected Overridable Sub szCardNmbr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles szCardNmbr.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    Protected Overridable Sub szDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles szDate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    ''' <summary>
    ''' Fills the placeholders in the configured template; for example "#language/#method?u=#user"
    ''' with language "en", method "pay" and user "7" gives "en/pay?u=7". Replace changes every
    ''' occurrence, and a template with no placeholders comes back unchanged.
    ''' </summary>
    Protected Overridable Function getLocationString(ByRef actMethode As String) As String

        Dim inputUrl As String = XCONFIG.HOTEL_TASK_INPUT

        inputUrl = inputUrl.Replace("#language", FctTranslate.language)
        ' The user placeholder is replaced after the method, so a "#user" inside actMethode would
        ' also be replaced.
        inputUrl = inputUrl.Replace("#method", actMethode)
        inputUrl = inputUrl.Replace("#user", cnst.XPersNmbr)

        getLocationString = inputUrl
    End Function

End Class
