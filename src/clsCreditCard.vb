''' <summary>
''' Keeps the card summary in CreditCard and the track fields in m_Properties; both are Protected so
''' a subclass can fill them.
''' </summary>
Public Class clsCreditCard

    ''' <summary>
    ''' Value type: assigning it copies every member, and members never set stay 0 for the Short
    ''' fields and Nothing for the String fields.
    ''' </summary>
    Structure CreditCardType
        Dim m_Card_Type As Short
        Dim m_Type_OwnType As Short
        Dim m_Type_IssuerName As String
        Dim m_AccountNmbr As String
        Dim m_UserName As String
        Dim m_BankNmbr As String
        Dim m_CardNmbr As String
        Dim m_Valid_to As String
    End Structure


    ''' <summary>
    ''' One String per field of each of the three tracks, all Nothing until assigned.
    ''' </summary>
    Structure Properties
        Dim m_TrackData1 As String

        Dim m_TrackData2 As String

        Dim m_TrackData3 As String

        Dim m_T1_FCB_SS As String

        Dim m_T1_FCB_FC As String

        Dim m_T1_FCB_PAN As String

        Dim m_T1_FCB_FS1 As String

        Dim m_T1_FCB_NAME As String

        Dim m_T1_FCB_FS2 As String

        Dim m_T1_EX_DATE As String

        Dim m_T1_SERV_CODE As String

        Dim m_T1_DISC_DATA As String

        Dim m_T1_FCB_ES As String

        'Fileds T2
        Dim m_T2_SS As String

        Dim m_T2_PAN As String

        Dim m_T2_FS As String

        Dim m_T2_C_CODE As String

        Dim m_T2_EX_DATE As String

        Dim m_T2_SERV_CODE As String

        Dim m_T2_DISC_DATA As String

        Dim m_T2_ES As String

        'Fields T3
        Dim m_T3_SS As String

        Dim m_T3_FC As String

        Dim m_T3_FC00_REST As String

        Dim m_T3_FC01_PAN_MAIN_KEY As String

        Dim m_T3_FC01_PAN_ISSUER As String

        Dim m_T3_FC01_PAN_ACCOUNT As String

        Dim m_T3_FC01_PAN_CHECKDIGIT As String

        Dim m_T3_FC01_FS As String

        Dim m_T3_FC01_C_CODE As String

        Dim m_T3_FC01_CURR_CODE As String

        Dim m_T3_FC01_CURR_EXP As String

        Dim m_T3_FC01_LIMIT_PER_CYCLE As String

        Dim m_T3_FC01_REMAIN_THIS_CYCLE As String

        Dim m_T3_FC01_CYCLE_BEGIN As String

        Dim m_T3_FC01_CYCLE_LEN As String

        Dim m_T3_FC01_RETRY_COUNT As String

        Dim m_T3_FC01_PINPARM As String

        Dim m_T3_FC01_INT_CONTROL As String

        Dim m_T3_FC01_SERV_RISTRICTION As String

        Dim m_T3_FC01_SERV_RISTRICT_ACC_1 As String

        Dim m_T3_FC01_SERV_RISTRICT_ACC_2 As String

        Dim m_T3_FC01_EX_DATE As String

        Dim m_T3_FC01_SEQ_NMBR As String

        Dim m_T3_FC01_SECURITY_NMBR As String

        Dim m_T3_FC01_SAN1 As String

        Dim m_T3_FC01_SAN1_FS As String

        Dim m_T3_FC01_SAN2 As String

        Dim m_T3_FC01_SAN2_FS As String

        Dim m_T3_FC01_RELAY_MARKER As String

        Dim m_T3_FC01_CRYPTO_CHECK_DIGIT As String

        Dim m_T3_FC01_ADDITIONAL_DATA As String

        Dim m_T3_FC02_TRANSACT_DATE As String

        Dim m_T3_FC02_ADD_VER_VALUE As String

        Dim m_T3_FC02_ADD_SEQ_NMBR As String

        Dim m_T3_FC02_INT_NET_NMBR As String

        Dim m_T3_FC02_DISCRET_DATA As String

        Dim m_T3_ES As String

    End Structure

    ''' <summary>
    ''' Both fields are Structures, so a subclass must set members on the field itself; changing a
    ''' copy in a local variable leaves the field unchanged.
    ''' </summary>
    Protected CreditCard As CreditCardType
    Protected m_Properties As Properties

    Public ReadOnly Property m_Type_OwnType() As Short
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property m_Card_Type() As Short
        Get
            Return 0
        End Get
    End Property



    Public ReadOnly Property m_Type_IssuerName() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property m_AccountNmbr() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property m_CardNmbr() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property m_UserName() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property m_BankNmbr() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property m_Valid_to() As String
        Get
            Return ""
        End Get
    End Property


    Protected Overridable Sub getCreditCardType()

    End Sub


    ''' <summary>
    ''' A Function with an empty body returns its type's default, so these return False and
    ''' getLocationString returns Nothing until overridden.
    ''' </summary>
    Protected Overridable Function fillTrack1() As Boolean

    End Function

    Protected Overridable Function fillTrack2() As Boolean

    End Function

    Protected Overridable Function fillTrack3() As Boolean

    End Function

    Protected Overridable Function IsEven(ByRef TestInt As Short) As Boolean

    End Function

    Protected Overridable Function getLocationString(ByRef actMethode As String) As String

    End Function

    Protected Overridable Sub Class_Initialize_Renamed()

    End Sub

    ''' <summary>
    ''' Overridable so a subclass can supply track parsing; in this class the result is False
    ''' whatever the three tracks hold.
    ''' </summary>
    Public Overridable Function fillTracks(ByRef szTrack1 As String, ByRef szTrack2 As String, ByRef szTrack3 As String) As Boolean

        Dim Result As Boolean
        Result = False

        Return Result

    End Function

    ''' <summary>
    ''' In this class every number is accepted, including an empty string or Nothing.
    ''' </summary>
    Public Overridable Function CheckCard(ByRef CCNumber As String) As Boolean

        Return True
    End Function

    Public Sub New()

    End Sub

End Class
