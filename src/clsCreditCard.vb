''' <summary>
''' Splits raw magnetic-stripe track strings for tracks 1, 2 and 3 into named fields, builds a card
''' record from them (number, expiry, holder name, bank and account) and checks a number's mod-10
''' check digit. fillTracks is the entry point: it clears the parsed fields, stores the raw tracks
''' and runs the parser for each non-empty track in the order 1, 2, 3. Each parser reads its string
''' from left to right through NextField, which moves one shared position counter forward. Only when
''' every parser succeeds does getCreditCardType copy the chosen fields from m_Properties into
''' CreditCard, which the read-only properties expose. CheckCard works on its own and uses none of
''' this state.
''' </summary>
Public Class clsCreditCard

    ''' <summary>
    ''' Card record returned by the read-only properties below; in this class only getCreditCardType
    ''' writes to it.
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
    ''' Raw track text plus one string per parsed field, named by track and, for track 3, by format
    ''' code. A field stays Nothing when its track was absent, its parser stopped early, or
    ''' NextField found too little data.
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
    ''' fillTracks does not clear this record, so after a failed call the properties still return
    ''' the card from the last successful call.
    ''' </summary>
    Protected CreditCard As CreditCardType
    ''' <summary>
    ''' fillTracks replaces this with a fresh structure at the start of each call, so fields from an
    ''' earlier swipe cannot leak into the next result.
    ''' </summary>
    Protected m_Properties As Properties

    ''' <summary>
    ''' Each property returns the matching CreditCard field unchanged, so it holds data only after a
    ''' successful fillTracks.
    ''' </summary>
    Public ReadOnly Property m_Type_OwnType() As Short
        Get
            Return CreditCard.m_Type_OwnType
        End Get
    End Property

    Public ReadOnly Property m_Card_Type() As Short
        Get
            Return CreditCard.m_Card_Type
        End Get
    End Property



    Public ReadOnly Property m_Type_IssuerName() As String
        Get
            Return CreditCard.m_Type_IssuerName
        End Get
    End Property
    Public ReadOnly Property m_AccountNmbr() As String
        Get
            Return CreditCard.m_AccountNmbr
        End Get
    End Property
    Public ReadOnly Property m_CardNmbr() As String
        Get
            Return CreditCard.m_CardNmbr
        End Get
    End Property
    Public ReadOnly Property m_UserName() As String
        Get
            Return CreditCard.m_UserName
        End Get
    End Property
    Public ReadOnly Property m_BankNmbr() As String
        Get
            Return CreditCard.m_BankNmbr
        End Get
    End Property
    Public ReadOnly Property m_Valid_to() As String
        Get
            Return CreditCard.m_Valid_to
        End Get
    End Property


    ''' <summary>
    ''' Card number and expiry from track 2, else track 1, else track 3; the name from track 1;
    ''' bank and account from track 3. The three type fields are left to the caller.
    ''' </summary>
    Protected Overridable Sub getCreditCardType()
        With m_Properties
            ' Comparing with "" treats a Nothing field as empty, so a missing or unparsed track
            ' falls through to the next source.
            If .m_T2_PAN <> "" Then
                CreditCard.m_CardNmbr = .m_T2_PAN
                CreditCard.m_Valid_to = .m_T2_EX_DATE
            ElseIf .m_T1_FCB_PAN <> "" Then
                CreditCard.m_CardNmbr = .m_T1_FCB_PAN
                CreditCard.m_Valid_to = .m_T1_EX_DATE
            Else
                ' Joining the four pieces gives back the whole track 3 number that fillTrack3
                ' split. For a format code other than 01 all four pieces are Nothing and the
                ' result is "".
                CreditCard.m_CardNmbr = .m_T3_FC01_PAN_MAIN_KEY & .m_T3_FC01_PAN_ISSUER & .m_T3_FC01_PAN_ACCOUNT & .m_T3_FC01_PAN_CHECKDIGIT
                CreditCard.m_Valid_to = .m_T3_FC01_EX_DATE
            End If
            CreditCard.m_UserName = .m_T1_FCB_NAME
            ' These two always come from track 3, whichever track supplied the card number, so
            ' they are empty when track 3 was absent.
            CreditCard.m_BankNmbr = .m_T3_FC01_PAN_ISSUER
            CreditCard.m_AccountNmbr = .m_T3_FC01_PAN_ACCOUNT
        End With
    End Sub

    ''' <summary>
    ''' Takes the next lLen characters, or those up to szEnd, of szData from lPos on; Nothing
    ''' when szData holds fewer characters or no szEnd.
    ''' </summary>
    Private Function NextField(ByRef szData As String, ByRef lPos As Integer, ByVal lLen As Integer, Optional ByVal szEnd As String = "") As String
        ' InStr returns 0 when szEnd is not found, which makes lLen negative. When szEnd sits
        ' exactly at lPos, lLen is 0, so the field is "" and lPos does not move.
        If szEnd <> "" Then
            lLen = InStr(lPos, szData, szEnd) - lPos
        End If
        ' A Nothing result leaves lPos where it was, so the following fields read from the same
        ' spot; the callers rely on their final sentinel and separator tests to reject such a
        ' track.
        If lLen < 0 OrElse lPos + lLen - 1 > Len(szData) Then Return Nothing
        NextField = Mid(szData, lPos, lLen)
        ' lPos is ByRef, so each call starts where the previous one ended in the same track
        ' string.
        lPos += lLen
    End Function

    ' Track 1, format B: %B PAN ^ NAME ^ YYMM service code discretionary data ?
    Protected Overridable Function fillTrack1() As Boolean
        ' Example: with "%B1234^DOE/J^YYMM101xyz?" the fields are "%", "B", the PAN "1234" up to
        ' the first "^", then "^", the name "DOE/J", "^", four expiry characters, the service code
        ' "101", "xyz" and the end sentinel "?".
        Dim lPos As Integer = 1
        With m_Properties
            .m_T1_FCB_SS = NextField(.m_TrackData1, lPos, 1)
            .m_T1_FCB_FC = NextField(.m_TrackData1, lPos, 1)
            .m_T1_FCB_PAN = NextField(.m_TrackData1, lPos, 0, "^")
            .m_T1_FCB_FS1 = NextField(.m_TrackData1, lPos, 1)
            .m_T1_FCB_NAME = NextField(.m_TrackData1, lPos, 0, "^")
            .m_T1_FCB_FS2 = NextField(.m_TrackData1, lPos, 1)
            .m_T1_EX_DATE = NextField(.m_TrackData1, lPos, 4)
            .m_T1_SERV_CODE = NextField(.m_TrackData1, lPos, 3)
            .m_T1_DISC_DATA = NextField(.m_TrackData1, lPos, 0, "?")
            .m_T1_FCB_ES = NextField(.m_TrackData1, lPos, 1)
            ' A Nothing in any tested field fails its comparison, so a track that is cut short
            ' returns False.
            Return .m_T1_FCB_SS = "%" AndAlso .m_T1_FCB_FS1 = "^" AndAlso .m_T1_FCB_FS2 = "^" AndAlso .m_T1_SERV_CODE <> "" AndAlso .m_T1_FCB_ES = "?"
        End With
    End Function

    ' Track 2: ; PAN = [country code, for a PAN starting with 59] YYMM service code discretionary data ?
    Protected Overridable Function fillTrack2() As Boolean
        Dim lPos As Integer = 1
        With m_Properties
            .m_T2_SS = NextField(.m_TrackData2, lPos, 1)
            .m_T2_PAN = NextField(.m_TrackData2, lPos, 0, "=")
            .m_T2_FS = NextField(.m_TrackData2, lPos, 1)
            ' Only a PAN starting with 59 has a three-character country code between "=" and the
            ' expiry. For any other PAN, m_T2_C_CODE stays Nothing and the expiry starts right
            ' after "=".
            If Left(.m_T2_PAN, 2) = "59" Then
                .m_T2_C_CODE = NextField(.m_TrackData2, lPos, 3)
            End If
            .m_T2_EX_DATE = NextField(.m_TrackData2, lPos, 4)
            .m_T2_SERV_CODE = NextField(.m_TrackData2, lPos, 3)
            .m_T2_DISC_DATA = NextField(.m_TrackData2, lPos, 0, "?")
            .m_T2_ES = NextField(.m_TrackData2, lPos, 1)
            Return .m_T2_SS = ";" AndAlso .m_T2_FS = "=" AndAlso .m_T2_SERV_CODE <> "" AndAlso .m_T2_ES = "?"
        End With
    End Function

    ' Track 3 (ISO 4909): ; format code, for format code 01 the fields below, else the rest, ?
    Protected Overridable Function fillTrack3() As Boolean
        Dim lPos As Integer = 1
        Dim szPAN As String
        With m_Properties
            .m_T3_SS = NextField(.m_TrackData3, lPos, 1)
            .m_T3_FC = NextField(.m_TrackData3, lPos, 2)
            ' Any code other than 01 leaves the body unsplit up to "?". This includes Nothing from
            ' a track too short to hold a format code.
            If .m_T3_FC <> "01" Then
                .m_T3_FC00_REST = NextField(.m_TrackData3, lPos, 0, "?")
            Else
                szPAN = NextField(.m_TrackData3, lPos, 0, "=")
                ' Fewer than eight characters can't fill the key, the five-character issuer, the
                ' account and the check digit. The track then fails, and every later field stays
                ' Nothing.
                If Len(szPAN) < 8 Then Return False
                .m_T3_FC01_PAN_MAIN_KEY = Left(szPAN, 1)
                ' For the PAN "123456789": key "1", issuer "23456", account Mid from position 7
                ' for 9-7=2 characters, giving "78", and check digit "9". The minimum of 8
                ' characters still leaves a one-character account.
                .m_T3_FC01_PAN_ISSUER = Mid(szPAN, 2, 5)
                .m_T3_FC01_PAN_ACCOUNT = Mid(szPAN, 7, Len(szPAN) - 7)
                .m_T3_FC01_PAN_CHECKDIGIT = Right(szPAN, 1)
                ' The fixed-width fields from this separator through the security number take 50
                ' characters after the PAN.
                .m_T3_FC01_FS = NextField(.m_TrackData3, lPos, 1)
                .m_T3_FC01_C_CODE = NextField(.m_TrackData3, lPos, 3)
                .m_T3_FC01_CURR_CODE = NextField(.m_TrackData3, lPos, 3)
                .m_T3_FC01_CURR_EXP = NextField(.m_TrackData3, lPos, 1)
                .m_T3_FC01_LIMIT_PER_CYCLE = NextField(.m_TrackData3, lPos, 4)
                .m_T3_FC01_REMAIN_THIS_CYCLE = NextField(.m_TrackData3, lPos, 4)
                .m_T3_FC01_CYCLE_BEGIN = NextField(.m_TrackData3, lPos, 4)
                .m_T3_FC01_CYCLE_LEN = NextField(.m_TrackData3, lPos, 2)
                .m_T3_FC01_RETRY_COUNT = NextField(.m_TrackData3, lPos, 1)
                .m_T3_FC01_PINPARM = NextField(.m_TrackData3, lPos, 6)
                .m_T3_FC01_INT_CONTROL = NextField(.m_TrackData3, lPos, 1)
                .m_T3_FC01_SERV_RISTRICTION = NextField(.m_TrackData3, lPos, 2)
                .m_T3_FC01_SERV_RISTRICT_ACC_1 = NextField(.m_TrackData3, lPos, 2)
                .m_T3_FC01_SERV_RISTRICT_ACC_2 = NextField(.m_TrackData3, lPos, 2)
                .m_T3_FC01_EX_DATE = NextField(.m_TrackData3, lPos, 4)
                .m_T3_FC01_SEQ_NMBR = NextField(.m_TrackData3, lPos, 1)
                .m_T3_FC01_SECURITY_NMBR = NextField(.m_TrackData3, lPos, 9)
                ' SAN1 and SAN2 have variable length and each ends at "="; the next call reads
                ' that "=" as its separator.
                .m_T3_FC01_SAN1 = NextField(.m_TrackData3, lPos, 0, "=")
                .m_T3_FC01_SAN1_FS = NextField(.m_TrackData3, lPos, 1)
                .m_T3_FC01_SAN2 = NextField(.m_TrackData3, lPos, 0, "=")
                .m_T3_FC01_SAN2_FS = NextField(.m_TrackData3, lPos, 1)
                .m_T3_FC01_RELAY_MARKER = NextField(.m_TrackData3, lPos, 1)
                .m_T3_FC01_CRYPTO_CHECK_DIGIT = NextField(.m_TrackData3, lPos, 6)
                .m_T3_FC01_ADDITIONAL_DATA = NextField(.m_TrackData3, lPos, 0, "?")
                ' Apart from the sentinel checks at the end, only these two separators and the
                ' crypto check digit are tested, so other fixed fields can be Nothing without
                ' failing here.
                If .m_T3_FC01_FS <> "=" OrElse .m_T3_FC01_SAN2_FS <> "=" OrElse .m_T3_FC01_CRYPTO_CHECK_DIGIT = "" Then Return False
            End If
            .m_T3_ES = NextField(.m_TrackData3, lPos, 1)
            ' Len(.m_T3_FC) = 2 also rejects a Nothing format code.
            Return .m_T3_SS = ";" AndAlso Len(.m_T3_FC) = 2 AndAlso .m_T3_ES = "?"
        End With
    End Function

    Protected Overridable Function IsEven(ByRef TestInt As Short) As Boolean
        ' CheckCard uses this on the digit position counted from the right to choose which digits
        ' to double.
        Return TestInt Mod 2 = 0
    End Function

    Protected Overridable Function getLocationString(ByRef actMethode As String) As String

    End Function

    Protected Overridable Sub Class_Initialize_Renamed()

    End Sub

    ''' <summary>
    ''' True when every non-empty track parsed and at least one did; False for three empty
    ''' tracks, or for a track whose sentinel or separator is missing.
    ''' </summary>
    Public Overridable Function fillTracks(ByRef szTrack1 As String, ByRef szTrack2 As String, ByRef szTrack3 As String) As Boolean

        Dim Result As Boolean
        m_Properties = New Properties()
        m_Properties.m_TrackData1 = szTrack1
        m_Properties.m_TrackData2 = szTrack2
        m_Properties.m_TrackData3 = szTrack3

        ' Three empty tracks give False before any parser runs.
        Result = szTrack1 <> "" OrElse szTrack2 <> "" OrElse szTrack3 <> ""
        ' AndAlso stops at the first track that fails, so later parsers are not called and their
        ' fields stay Nothing.
        If szTrack1 <> "" Then Result = Result AndAlso fillTrack1()
        If szTrack2 <> "" Then Result = Result AndAlso fillTrack2()
        If szTrack3 <> "" Then Result = Result AndAlso fillTrack3()
        ' The card record is built only when every supplied track parsed.
        If Result Then getCreditCardType()

        Return Result

    End Function

    ''' <summary>
    ''' Checks the mod-10 (Luhn) check digit; "", Nothing or a number holding a non-digit fails.
    ''' </summary>
    Public Overridable Function CheckCard(ByRef CCNumber As String) As Boolean

        Dim nPos As Short
        Dim nDigit As Integer
        Dim lSum As Integer

        ' The Like pattern matches any string that contains a non-digit, so CInt below only ever
        ' sees single digits.
        If CCNumber = "" OrElse CCNumber Like "*[!0-9]*" Then Return False
        ' nPos counts from the right, so position 1 is the check digit itself and every second
        ' digit to its left is doubled.
        For nPos = 1 To Len(CCNumber)
            nDigit = CInt(Mid(CCNumber, Len(CCNumber) - nPos + 1, 1))
            If IsEven(nPos) Then
                nDigit *= 2
                ' Subtracting 9 equals adding the two digits of the doubled value: 7 doubles to
                ' 14, and 1+4 = 5 = 14-9.
                If nDigit > 9 Then nDigit -= 9
            End If
            lSum += nDigit
        Next
        ' For "18": the 8 at position 1 counts as 8, and the 1 at position 2 doubles to 2, so the
        ' sum is 10 and the check passes; "19" sums to 11 and fails.
        Return lSum Mod 10 = 0
    End Function

    Public Sub New()

    End Sub

End Class
