' Holds the state and the overridable steps that a tender handler for the till exposes, so a
' derived class replaces only the steps its tender type needs and inherits a permissive answer for
' the rest. The Protected fields are shared with derived classes and are the only channel between
' steps. This class enforces no order of calls between the steps. Configuration flows from the
' m_Parameter structure through the bAllow properties to the public bParamAllow functions, so
' overriding either layer changes what callers see. The only steps with real logic are the
' rounding helper and the account table builder at the end, which depend on nothing but their
' arguments and m_CultureInfo.
Imports System.Globalization
Imports ZalviBex.Pos.Utilities
Imports ZalviBex.TechServices.Database.PersistenceManager
Imports ZalviBex.Enterprise.Loyalty.Web.Services
Imports ZalviBex.Enterprise.Loyalty.Web.Services.CoreAPI

''' <summary>
''' Shared state and overridable steps for tender handling. Most steps here succeed or yield
''' Nothing or 0 without reading their arguments, so a tender type is accepted until a derived
''' class overrides the matching step. The constructor sets m_Parameter to the default values;
''' every other field starts at its type default.
''' </summary>
Public Class clsMedia
    'dimensions for class form object

    Protected m_FormCheque As FormPayTyp3
    ''' <summary>
    ''' No dialog slot is assigned anywhere in this class; each stays Nothing until derived code
    ''' creates it, so any code that reads one before that must expect Nothing.
    ''' </summary>
    Protected m_FormCreditCardWithMSR As FormPayTyp4
    Protected m_FormCreditCardWithoutMSR As FormPayTyp5
    Protected m_FormVoucher As FormPayTyp6
    Protected m_FormSmartCard As FormPayTyp11

    'TA class object
    Protected m_TaSerialized As TaSerialized

    'dimensions for class form input fields
    Protected m_szSeqNmbr As String
    ''' <summary>
    ''' These input fields start as Nothing, not as empty strings, until derived code stores dialog
    ''' input into them.
    ''' </summary>
    Protected m_szCardType As String
    Protected m_szChequeNmbr As String
    Protected m_szAccountNmbr As String
    Protected m_szBankNmbr As String
    Protected m_szCardNmbr As String
    ''' <summary>
    ''' Integer despite its prefix, so it starts at 0 rather than Nothing, unlike the string fields
    ''' around it.
    ''' </summary>
    Protected m_lSequenceNmbr As Integer
    Protected m_szExpirationDate As String
    Protected m_szSerialNmbr As String
    ''' <summary>
    ''' Amounts are kept as text; nothing in this class parses them, so any conversion and its
    ''' culture are left to the code that reads them.
    ''' </summary>
    Protected m_szAmount As String
    Protected m_szFixAmount As String 'to store the fix amount on 2nd dialog LC/FC in case of Swap media or Redemption of gift certificate/voucher 
    Protected m_szSerializeTypeCode As String
    Protected m_szMediaDesc As String


    'returned object from PayTender dialog
    Protected m_objPayment As PAYMENT

    'other dimensions
    Protected m_bIsVoidReceipt As Boolean  'previous receipt was canceled
    ''' <summary>
    ''' Starts False, so a medium counts as incorrect until derived code sets it.
    ''' </summary>
    Protected m_bIsMediaCorrect As Boolean 'format error of the voucher, card ... and payment amount not numeric
    ''' <summary>
    ''' Check4Swap in this class returns True without reading or writing this flag.
    ''' </summary>
    Protected m_bIsSwapMedia As Boolean
    ''' <summary>
    ''' Ask4LC in this class does not consult this flag; it is only state for derived code.
    ''' </summary>
    Protected m_bAsk4LC As Boolean
    ''' <summary>
    ''' Separate from the optional bAsk4Deactivate argument of Ask4LC; setting one does not change
    ''' the other.
    ''' </summary>
    Protected m_bAsk4Deactivation As Boolean

    ''' <summary>
    ''' Starts as Nothing and is created nowhere here, so derived code must create the list before
    ''' adding formats to it.
    ''' </summary>
    Protected m_ArrayMediaFormat As SortedList
    ''' <summary>
    ''' Backing store for the LoyClient property; InitLoyaltyClient in this class does not assign
    ''' it.
    ''' </summary>
    Protected m_LoyClient As TPLoyaltyCoreAPIClient

    Protected m_FormLoyCouponsVouchers_Tag As String

    ''' <summary>
    ''' The selected ID and its amount and description are three separate strings; code that sets
    ''' one is responsible for keeping the other two in step.
    ''' </summary>
    Protected m_szSelectedID As String
    Protected m_szSelectedID_Amount As String
    Protected m_szSelectedID_Description As String
    ''' <summary>
    ''' Kept as text; no limit check in this class reads it.
    ''' </summary>
    Protected m_szNoCardAuthenticationLimit As String

    'The ID of the customer in this sale
    Protected m_szCustomerId As String

    ''' <summary>
    ''' As a Structure, Parameter is copied on assignment and when passed ByVal, so changing a
    ''' copy leaves m_Parameter as it was.
    ''' </summary>
    Public Structure Parameter
        ''' <summary>
        ''' Both flags are set True by the constructor, not left at the Boolean default of False.
        ''' </summary>
        Public m_bAllowPayOnAccount As Boolean
        Public m_bAllowDeferredPayment As Boolean
    End Structure

    ''' <summary>
    ''' A value-type field, so the property setters below change it in place and the change
    ''' persists; a copy taken into a local variable would not write back.
    ''' </summary>
    Protected m_Parameter As Parameter
    ''' <summary>
    ''' Nothing until set; RoundingForSmallestDenomination then falls back to the current thread
    ''' culture.
    ''' </summary>
    Protected m_CultureInfo As CultureInfo

    ''' <summary>
    ''' Exposed only through the read-only szTransactionID, so just code that assigns this field
    ''' directly can change it.
    ''' </summary>
    Protected m_szUniqueTransactionID As String

    Protected Const SMART_CARD_INSTRUMENT_ID As String = "123456789"
    Protected Const SMART_CARD_TIMER As Integer = 100

    'default values for both parameters
    Protected Const ALLOW_PAY_ON_ACCOUNT As Boolean = True
    ''' <summary>
    ''' Defaults copied into m_Parameter by the constructor.
    ''' </summary>
    Protected Const ALLOW_DEFERRED_PAYMENT As Boolean = True

    ''' <summary>
    ''' ReadICashXML in this class returns True without opening this file.
    ''' </summary>
    Protected Const m_szConfigFile As String = "iCash.xml"

    ''' <summary>
    ''' Without these two assignments both flags would be False, since structure fields start at
    ''' their type default; for a fresh instance bParamAllowPayOnAccount therefore returns True.
    ''' </summary>
    Public Sub New()
        m_Parameter.m_bAllowPayOnAccount = ALLOW_PAY_ON_ACCOUNT
        m_Parameter.m_bAllowDeferredPayment = ALLOW_DEFERRED_PAYMENT
    End Sub

    ''' <summary>
    ''' Reads and writes m_Parameter directly; bParamAllowPayOnAccount goes through this property,
    ''' so overriding it changes the public answer without touching the field.
    ''' </summary>
    Protected Overridable Property bAllowPayOnAccount() As Boolean
        Get
            Return m_Parameter.m_bAllowPayOnAccount
        End Get
        Set(Value As Boolean)
            m_Parameter.m_bAllowPayOnAccount = Value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as bAllowPayOnAccount, backed by the deferred-payment flag and read by
    ''' bParamAllowDeferredPayment.
    ''' </summary>
    Protected Overridable Property bAllowDeferredPayment() As Boolean
        Get
            Return m_Parameter.m_bAllowDeferredPayment
        End Get
        Set(Value As Boolean)
            m_Parameter.m_bAllowDeferredPayment = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain pass-through to m_LoyClient with no creation or check, so the getter returns Nothing
    ''' until something assigns it.
    ''' </summary>
    Protected Overridable Property LoyClient As TPLoyaltyCoreAPIClient
        Get
            Return m_LoyClient
        End Get
        Set
            m_LoyClient = Value
        End Set
    End Property

    ''' <summary>
    ''' No setter; the value is whatever m_szUniqueTransactionID holds, Nothing until assigned.
    ''' </summary>
    Protected Overridable ReadOnly Property szTransactionID As String
        Get
            Return m_szUniqueTransactionID
        End Get
    End Property

    ''' <summary>
    ''' The public entry for tender handling; in this class it calls none of the DoSpecialHandling4
    ''' steps, so a derived class wanting per-tender handling must dispatch to them from its
    ''' override.
    ''' </summary>
    Public Overridable Function DoSpecialHandling(ByRef taobj As TA,
                                      ByRef theModCntr As ModCntr,
                                      ByRef MyTaMediaRec As TaMediaRec,
                                      ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' lMediaMember is Long here while IsDupSerialInTA takes a Short, so handing it on needs a
    ''' narrowing conversion that throws OverflowException outside the Short range.
    ''' </summary>
    Public Overridable Function GetFormVoucherInput(ByRef taobj As TA,
                                                     ByRef theModCntr As ModCntr,
                                                     ByVal lMediaMember As Long,
                                                     ByVal szVoucherNmbr As String) As Boolean
        ' Do nothing in basic
        Return True
    End Function

    ''' <summary>
    ''' theModCntr is ignored; the result comes through the overridable property, so a derived class
    ''' may override either this function or the property.
    ''' </summary>
    Public Overridable Function bParamAllowPayOnAccount(ByRef theModCntr As ModCntr) As Boolean
        Return bAllowPayOnAccount
    End Function

    ''' <summary>
    ''' Like bParamAllowPayOnAccount, ignores theModCntr and returns bAllowDeferredPayment.
    ''' </summary>
    Public Overridable Function bParamAllowDeferredPayment(ByRef theModCntr As ModCntr) As Boolean
        Return bAllowDeferredPayment
    End Function

    ''' <summary>
    ''' All arguments are ByRef, so an override may assign new objects to the caller's variables,
    ''' not only change their contents.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4LC(ByRef taobj As TA,
                                                         ByRef theModCntr As ModCntr,
                                                         ByRef MyTaMediaRec As TaMediaRec,
                                                         ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    Protected Overridable Function DoSpecialHandling4FC(ByRef taobj As TA,
                                                         ByRef theModCntr As ModCntr,
                                                         ByRef MyTaMediaRec As TaMediaRec,
                                                         ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    Protected Overridable Function DoSpecialHandling4Cheques(ByRef taobj As TA,
                                                              ByRef theModCntr As ModCntr,
                                                              ByRef MyTaMediaRec As TaMediaRec,
                                                              ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' The online and offline credit card steps are separate overrides; accepting one does not
    ''' imply anything about the other.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4CreditCardsOnline(ByRef taobj As TA,
                                                                        ByRef theModCntr As ModCntr,
                                                                        ByRef MyTaMediaRec As TaMediaRec,
                                                                        ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    Protected Overridable Function DoSpecialHandling4CreditCardsOffline(ByRef taobj As TA,
                                                                         ByRef theModCntr As ModCntr,
                                                                         ByRef MyTaMediaRec As TaMediaRec,
                                                                         ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' The two voucher steps are independent; the base accepts both without reading any argument.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4Vouchers1(ByRef taobj As TA,
                                                                ByRef theModCntr As ModCntr,
                                                                ByRef MyTaMediaRec As TaMediaRec,
                                                                ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    Protected Overridable Function DoSpecialHandling4Vouchers2(ByRef taobj As TA,
                                                                ByRef theModCntr As ModCntr,
                                                                ByRef MyTaMediaRec As TaMediaRec,
                                                                ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' The base does not read m_Parameter, so an override that should honour the pay-on-account
    ''' setting must check bAllowPayOnAccount itself.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4PayOnAccount(ByRef taobj As TA,
                                                                   ByRef theModCntr As ModCntr,
                                                                   ByRef MyTaMediaRec As TaMediaRec,
                                                                   ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    Protected Overridable Function DoSpecialHandling4Sundries(ByRef taobj As TA,
                                                               ByRef theModCntr As ModCntr,
                                                               ByRef MyTaMediaRec As TaMediaRec,
                                                               ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    Protected Overridable Function DoSpecialHandling4Trash(ByRef taobj As TA,
                                                            ByRef theModCntr As ModCntr,
                                                            ByRef MyTaMediaRec As TaMediaRec,
                                                            ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' DoSpecialHandling4SmartCardSilent is a separate override; changing this one does not affect
    ''' the silent path.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4SmartCard(ByRef taobj As TA,
        ByRef theModCntr As ModCntr,
        ByRef MyTaMediaRec As TaMediaRec,
        ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Distinct from DoCashChanger, which has the same signature and is overridden on its own.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4CashChanger(ByRef taobj As TA,
                        ByRef theModCntr As ModCntr,
                        ByRef MyTaMediaRec As TaMediaRec,
                        ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' PerformDiscounting and IsDiscountMediaAmountValid are separate steps; this one calls neither
    ''' in the base.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4Discounts(ByRef taobj As TA,
                    ByRef theModCntr As ModCntr,
                    ByRef MyTaMediaRec As TaMediaRec,
                    ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The base touches none of the EWallet plugin or polling steps further down.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4EWallet(ByRef taobj As TA,
                                                              ByRef theModCntr As ModCntr,
                                                              ByRef MyTaMediaRec As TaMediaRec,
                                                              ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' All arguments are ByVal, so an override cannot rebind the caller's variables; the base
    ''' ignores the voucher amount entirely.
    ''' </summary>
    Protected Overridable Function CheckOverpayment(ByVal taobj As TA,
                                                     ByVal theModCntr As ModCntr,
                                                     ByVal nTaCreateNmbr As Integer,
                                                     ByVal dVoucherAmount As Decimal) As Boolean
        Return True
    End Function

    'Save Value into class/form fields
    Protected Overridable Function GetField(ByVal szValue As String) As Boolean
        ' Stores nothing; every form input field keeps its previous value.
        Return True
    End Function

    Protected Overridable Function Check4Swap(ByRef taobj As TA) As Boolean
        Return True
    End Function

    Protected Overridable Function Check4CM(ByRef taobj As TA) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Takes taobj and TheModCntr ByVal, unlike DoSpecialHandling4Discounts, so an override here
    ''' cannot replace the caller's objects.
    ''' </summary>
    Protected Overridable Function PerformDiscounting(ByVal taobj As TA,
                                           ByVal TheModCntr As ModCntr,
                                           ByRef MyTaMediaRec As TaMediaRec,
                                           ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    Protected Overridable Function CheckVoucherAmount(ByRef taobj As TA,
                           ByRef theModCntr As ModCntr,
                           ByRef MyTaMediaRec As TaMediaRec,
                           ByRef dAmount As Decimal) As Boolean
        ' dAmount is ByRef so an override can adjust the amount the caller continues with; the
        ' base leaves it unchanged.
        Return True
    End Function

    Protected Overridable Function IsDiscountMediaAmountValid(ByRef taobj As TA, ByVal theModCntr As ModCntr, ByRef MyTaMediaRec As TaMediaRec, ByVal dDiscountAmount As Decimal) As Boolean
        Return True
    End Function

    Protected Overridable Function IsTaMediaRecEmpty(ByRef TheTaMediaRec As TaMediaRec) As Boolean
        ' The base answers True for every record, whatever it holds.
        Return True
    End Function

    Protected Overridable Function HasTaCashChangerPayment(ByRef taobj As TA, ByVal theModCntr As ModCntr, ByRef TheOriginTaMediaRec As TaMediaRec) As Boolean
        Return True
    End Function

    'lookup TP.NET type corresponding to cash register media
    Protected Overridable Function GetZalviBexType(Of aClass)() As Type
        ' Returns Nothing for every type argument, so callers must handle Nothing before using the
        ' result.
        Return Nothing
    End Function

    Protected Overridable Function IsDupSerialInTA(ByRef MyTa As TA, ByRef MyTheModCntr As ModCntr, ByRef MEDIAMEMBER As Short, ByRef szSerialNum As String) As Boolean
        ' The base answers True for every serial and media member, without reading either.
        Return True
    End Function

    Protected Overridable Function GetCurrentTa(ByRef taobj As TA, ByRef theModCntr As ModCntr) As String
        ' Returns Nothing rather than an empty string.
        Return Nothing
    End Function

    ''' <summary>
    ''' Inside this method the parameter szTransactionID hides the property of the same name, so an
    ''' override must use Me.szTransactionID to read the property.
    ''' </summary>
    Protected Overridable Sub SetSmartCardInfo(ByVal dAmountAtStart As Decimal, ByVal dAmount As Decimal, ByVal dAmountOut As Decimal, ByVal dAmountAtEnd As Decimal, ByRef MyTaMediaRec As TaMediaRec, bReturn As Boolean, szAccountID As String, szAccountType As String, ByVal szTransactionID As String)

    End Sub

    ' Purpose : This function decides, if the Customer is
    '           qualified currently as client of the shop for payment in arrears
    Protected Overridable Function AllowPayOnAccount(ByRef taobj As TA,
                                              ByRef theModCntr As ModCntr,
                                              ByRef MyTaMediaRec As TaMediaRec,
                                              ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec,
                                              ByRef lErrNmbr As Integer) As Boolean
        ' lErrNmbr is ByRef and left unchanged, so after a True result it still holds whatever the
        ' caller passed in.
        Return True
    End Function

    Protected Overridable Function CheckCust(ByRef taobj As TA,
                                      ByRef theModCntr As ModCntr,
                                      ByRef MyTaMediaRec As TaMediaRec,
                                      ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec,
                                      ByRef MyCust As CUST,
                                      ByRef lErrNmbr As Integer) As Boolean
        ' MyCust and lErrNmbr are ByRef and left as passed in.
        Return True
    End Function

    Protected Overridable Function CheckAcc(ByRef taobj As TA,
                                     ByRef theModCntr As ModCntr,
                                     ByRef MyTaMediaRec As TaMediaRec,
                                     ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec,
                                     ByRef MyCust As CUST,
                                     ByRef MyTaPayOnAccount As TaPayOnCustAccount,
                                     ByRef lAccountID As Integer, ByRef lErrNmbr As Integer) As Boolean
        ' lAccountID and lErrNmbr stay as the caller passed them.
        Return True
    End Function

    Protected Overridable Function ActualizeAcc(ByRef taobj As TA,
                                            ByRef theModCntr As ModCntr,
                                            ByRef MyTaPayOnAccount As TaPayOnCustAccount,
                                            ByRef lAccountID As Integer) As Boolean
        ' Returns True without changing MyTaPayOnAccount or lAccountID.
        Return True
    End Function


    Protected Overridable Function SelectAcc(ByVal taobj As TA,
                                      ByVal theModCntr As ModCntr,
                                      ByVal TheTaMediaRec As TaMediaRec,
                                      ByVal TheTaMediaMemberDetailRec As TaMediaMemberDetailRec,
                                      ByVal TheCust As CUST,
                                      ByVal TheTaPayOnAccount As TaPayOnCustAccount,
                                      ByRef lAccountID As Integer, ByRef lErrNmbr As Integer) As Boolean
        ' Everything except lAccountID and lErrNmbr is ByVal here, unlike the other account steps,
        ' so only those two can reach the caller.
        Return True
    End Function

    Protected Overridable Function FillPayOnAccount(ByRef taobj As TA,
                                             ByRef theModCntr As ModCntr,
                                             ByRef MyTaMediaRec As TaMediaRec,
                                             ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec,
                                             ByRef MyCust As CUST,
                                             ByRef MyTaPayOnAccount As TaPayOnCustAccount,
                                             ByRef lAccountID As Integer) As Boolean
        ' Fills nothing in the base; MyTaPayOnAccount and lAccountID come back as passed in.
        Return True
    End Function

    'VOID a PayOnAccount Payment
    Protected Overridable Function VoidPayOnCustAccount(ByRef MyTaMediaRec As TaMediaRec,
                                                  ByRef taobj As TA,
                                                  ByRef TheModCntr As ModCntr) As Boolean
        ' The record comes before taobj in this signature, the reverse of most neighbours, which
        ' matters when calling it positionally.
        Return True
    End Function

    'check, that all parameters that are necessary, are present
    Protected Overridable Sub CheckParameters(ByRef TheModCntr As ModCntr,
                                                   ByVal ParameterName As String)
        ' Returns silently, so a missing parameter raises nothing at this level.
        Return
    End Sub

    Protected Overridable Sub GetStati(ByRef taobj As TA,
                                        ByRef theModCntr As ModCntr,
                                        ByRef MyTaMediaRec As TaMediaRec)
        ' Sets no status on the record.
        Return
    End Sub

    Protected Overridable Function getLocationString(ByRef actMethode As String) As String
        ' actMethode is ByRef but left unchanged; the result is Nothing.
        Return Nothing
    End Function

    ' This function returns the cardtype
    Protected Overridable Function getCardType(ByRef szCardNmbr As String) As String
        ' Returns Nothing for every card number, so callers must handle a missing card type.
        Return Nothing
    End Function

    'Copy cust information to dialog object
    Protected Overridable Sub LoadDlgForm(ByRef taobj As TA,
                                           ByRef TheModCntr As ModCntr)
        ' Copies nothing; any dialog field keeps its earlier content.
        Return
    End Sub

    Protected Overridable Function EmitVoucher(ByVal taobj As TA,
                                        ByVal TheModCntr As ModCntr,
                                        ByRef MyTaMediaRec As TaMediaRec,
                                        ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        ' taobj and TheModCntr are ByVal while the records are ByRef, so an override may replace
        ' only the records.
        Return True
    End Function

    Protected Overridable Function RedeemVoucher(ByVal taobj As TA,
                                       ByVal TheModCntr As ModCntr,
                                       ByRef MyTaMediaRec As TaMediaRec,
                                       ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        ' RedeemVoucherInWebService is a separate step; the base does not call it from here.
        Return True
    End Function

    Protected Overridable Function RedeemVoucherInWebService(ByVal taobj As TA,
                                    ByVal TheModCntr As ModCntr,
                                    ByRef MyTaMediaRec As TaMediaRec,
                                    ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function


    'After calling a remote function, check if call was with Supervisor
    'and get the supervisor number
    Protected Overridable Function RemoteCallHasSupervisor(ByRef TheModCntr As ModCntr,
                                    ByRef taobj As TA,
                                    ByRef lSuperVisorID As Integer) As Boolean
        ' lSuperVisorID is left unchanged, so a caller reading it after a True result sees its own
        ' input.
        Return True
    End Function


    'Check error value and take actions
    Protected Overridable Sub CheckRemoteError(ByRef TheModCntr As ModCntr,
                                                ByVal lErrorNo As Integer,
                                                ByVal szErrorString As String)
        ' Takes no action for any error number or text.
        Return
    End Sub

    Protected Overridable Function CheckPIN(ByRef TheModCntr As ModCntr,
                                             ByRef taobj As TA,
                                             ByRef lOperatorID As Integer,
                                             ByRef szPIN As String) As Boolean
        ' Returns True without reading szPIN or lOperatorID.
        Return True
    End Function


    ' Purpose : This function handles the redemption corrections
    Protected Overridable Function VoidRedeemedVoucher(ByRef taobj As TA,
                                           ByRef TheModCntr As ModCntr,
                                           ByRef MyTaMediaRec As TaMediaRec) As Boolean
        ' Takes its arguments ByRef, while DoVoidValue below takes them ByVal.
        Return True
    End Function

    Protected Overridable Function DoVoidValue(ByVal taobj As TA,
                                 ByVal TheModCntr As ModCntr,
                                 ByVal TheTaMediaRec As TaMediaRec) As Boolean
        Return True
    End Function

    ' Purpose : This function handles the emission corrections
    Protected Overridable Function VoidEmittedVoucher(ByRef taobj As TA,
                                           ByRef TheModCntr As ModCntr,
                                           ByRef MyTaMediaRec As TaMediaRec) As Short
        ' Returns a Short, unlike its Boolean neighbours, so callers compare against 0 rather than
        ' test True or False.
        Return 0
    End Function

    Protected Overridable Function DoVoidCVMValue(ByVal taobj As TA,
                                       ByVal TheModCntr As ModCntr,
                                       ByVal TheTaMediaRec As TaMediaRec) As Boolean
        ' ByVal record, so an override cannot replace the caller's record.
        Return True
    End Function

    ' Purpose : This function handles the redemption corrections of a voucher
    Protected Overridable Function CorrectRedeemedVoucher(ByVal taobj As TA,
                                                ByVal TheModCntr As ModCntr,
                                                ByRef MyTaMediaRec As TaMediaRec,
                                                ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        ' Same signature shape as RedeemVoucher; the base calls neither that nor any dialog step.
        Return True
    End Function

    'asks for input informations for redemption of the voucher
    Protected Overridable Function GetDialogInputs4Redemption(ByVal taobj As TA, ByVal TheModCntr As ModCntr, ByRef MyTaMediaRec As TaMediaRec) As Boolean
        ' Asks for nothing and accepts; the record keeps its contents.
        Return True
    End Function

    Protected Overridable Function GetFormatString4Media(ByRef TheModCntr As ModCntr, ByVal TheTaMediaRec As TaMediaRec) As String
        ' Returns Nothing, so callers must not format with the result unchecked.
        Return Nothing
    End Function

    Protected Overridable Function UpdateMediaRecFromRemoteXML(ByVal TheModCntr As ModCntr, ByVal MyTaMediaRec As TaMediaRec) As Boolean
        ' The record is ByVal, so an override that assigns a new record does not reach the caller.
        Return True
    End Function

    ''' <summary>
    ''' szParamName is not read; the result is True for any name.
    ''' </summary>
    Protected Overridable Function GetValueFromRemote(ByVal taobj As TA, ByVal TheModCntr As ModCntr, ByVal MyTaMediaRec As TaMediaRec, szParamName As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Writes nothing for any message or parameter list.
    ''' </summary>
    Protected Overridable Sub WriteRemoteError(ByRef TheModCntr As ModCntr, ByVal szMessage As String, ListOfParam As SortedList)

    End Sub

    Protected Overridable Function DoCashChanger(ByRef taobj As TA,
                               ByRef theModCntr As ModCntr,
                               ByRef MyTaMediaRec As TaMediaRec,
                               ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        ' Performs no cash changer work and reports success.
        Return True
    End Function

    Protected Overridable Function DoSpecialHandling4SmartCardSilent(ByRef taobj As TA,
                               ByRef theModCntr As ModCntr,
                               ByRef MyTaMediaRec As TaMediaRec,
                               ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        ' Counterpart of DoSpecialHandling4SmartCard without input from the operator, judged only
        ' by its name; the base simply returns True.
        Return True
    End Function

    Protected Overridable Function BookOnLC(ByRef taobj As TA,
                      ByRef theModCntr As ModCntr,
                      ByRef MyTaMediaRec As TaMediaRec,
                      ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        ' Books nothing and returns True.
        Return True
    End Function
    ''' <summary>
    ''' bAsk4Deactivate defaults to True when omitted; the base ignores it and m_bAsk4Deactivation
    ''' alike.
    ''' </summary>
    Protected Overridable Function Ask4LC(ByRef taobj As TA,
                      ByRef theModCntr As ModCntr,
                      ByRef MyTaMediaRec As TaMediaRec,
                      ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec,
                      Optional ByVal bAsk4Deactivate As Boolean = True) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Asks nothing and changes no field.
    ''' </summary>
    Protected Overridable Sub Ask4DeactivateCashChanger(ByRef theModCntr As ModCntr)


    End Sub
    ''' <summary>
    ''' Reads no file and leaves every field as it was.
    ''' </summary>
    Protected Overridable Function ReadICashXML(ByRef theModCntr As ModCntr) As Boolean


        Return True
    End Function


    ''' <summary>
    ''' bCancelPressed is ByRef and left unchanged, so it keeps whatever value the caller passed.
    ''' </summary>
    Protected Overridable Function PollEWalletOnForm(taobj As TA, TheModCntr As ModCntr, ByRef MyTaMediaRec As TaMediaRec, ByRef bCancelPressed As Boolean) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Updates nothing on the form.
    ''' </summary>
    Protected Overridable Sub UpdatePaymentStatusOnForm(theModCntr As ModCntr, TheForm As FormPayTyp16, MyTaMediaRec As TaMediaRec)

    End Sub
    ''' <summary>
    ''' Leaves MyTaMediaRec as passed in, whatever the dictionary holds.
    ''' </summary>
    Protected Overridable Sub UpdateMediaRecFromPaymentStatus(MyEWalletPaymentStatus As Generic.Dictionary(Of String, String), ByRef MyTaMediaRec As TaMediaRec)

    End Sub
    ''' <summary>
    ''' Each of these plugin calls returns Nothing in the base, so callers must check the result
    ''' before reading it.
    ''' </summary>
    Protected Overridable Function CallEWalletGetPaymentStatusPlugin(theModCntr As ModCntr) As PlugInResult
        Return Nothing
    End Function
    Protected Overridable Function CallEWalletReversePaymentPlugin(theModCntr As ModCntr) As PlugInResult
        Return Nothing
    End Function

    Protected Overridable Function CallEWalletStartPaymentPlugin(taobj As TA, theModCntr As ModCntr, TheTaMediaRec As TaMediaRec) As PlugInResult
        Return Nothing
    End Function
    Protected Overridable Function CallEWalletInitPlugin(theModCntr As ModCntr) As PlugInResult
        Return Nothing
    End Function

    ''' <summary>
    ''' All four arguments are ByRef here; the two external steps below take theirs ByVal by
    ''' default.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4LoyaltyPoints(ByRef taobj As TA, ByRef theModCntr As ModCntr, ByRef MyTaMediaRec As TaMediaRec, ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    Protected Overridable Function DoSpecialHandlingForLoyaltyEVouchers(ByRef taobj As TA, ByRef theModCntr As ModCntr, ByRef MyTaMediaRec As TaMediaRec, ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Parameters without a modifier are ByVal in Visual Basic, so an override cannot rebind the
    ''' caller's variables.
    ''' </summary>
    Protected Overridable Function DoSpecialHandling4ExternalVoucher(taobj As TA, theModCntr As ModCntr, MyTaMediaRec As TaMediaRec, MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    Protected Overridable Function DoSpecialHandling4ExternalLoyaltyPoints(taobj As TA, theModCntr As ModCntr, MyTaMediaRec As TaMediaRec, MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function


    ''' <summary>
    ''' Separate from RedeemVoucher; the base calls neither that nor
    ''' GetDialogInputs4EVoucherRedemption.
    ''' </summary>
    Protected Overridable Function RedeemEVoucher(ByVal taobj As TA,
                                       ByVal TheModCntr As ModCntr,
                                       ByRef MyTaMediaRec As TaMediaRec,
                                       ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Boolean
        Return True
    End Function

    Protected Overridable Function GetDialogInputs4EVoucherRedemption(ByVal taobj As TA, ByVal TheModCntr As ModCntr, ByRef MyTaMediaRec As TaMediaRec) As Boolean
        ' Collects nothing; the record keeps its contents.
        Return True
    End Function

    ''' <summary>
    ''' dValue is a ByRef Double while amounts elsewhere are Decimal; the base leaves it unchanged.
    ''' </summary>
    Protected Overridable Function DoSpecialRedemptionHandling(ByVal taobj As TA, ByVal TheModCntr As ModCntr, ByRef dValue As Double, szType As String) As Boolean
        Return True
    End Function
    Protected Overridable Function VoidRedeemedEVoucher(ByRef taobj As TA,
                                          ByRef TheModCntr As ModCntr,
                                          ByRef MyTaMediaRec As TaMediaRec,
                                          ByRef MyTaMediaMemberDetailRec As TaMediaMemberDetailRec) As Short
        ' Returns the Short 0, matching VoidEmittedVoucher rather than the Boolean void steps.
        Return 0
    End Function


    Protected Overridable Function CheckTa(ByRef taobj As TA, ByRef theModCntr As ModCntr, ByRef myTaLoyrec As TaLoyalty, ByRef myTaLoyAccRec As List(Of TaLoyAccount), ByVal bCheckTaLoyRec As Boolean, bCheckTaLoyAccRec As Boolean) As Boolean

        ' Returns True whatever the two check flags say, and does not touch either loyalty record.
        Return True
    End Function

    Protected Overridable Function WriteResultsToTA(ByRef theModCntr As ModCntr, ByRef taobj As TA, ByRef MyTaMediaRec As TaMediaRec, ByRef myTaLoyAccRec As TaLoyAccount, acc As Account, lMovNmbr As Integer, lPointsToBeRedeemed As Integer, dValueToBeRedeemed As Decimal) As Boolean
        ' Writes nothing to the TA or the account records.
        Return True
    End Function

    ''' <summary>
    ''' Leaves both myLoyaltyClient and m_LoyClient as they were.
    ''' </summary>
    Protected Overridable Sub InitLoyaltyClient(ByRef taobj As TA, ByRef theModCntr As ModCntr, ByRef myLoyaltyClient As TPLoyaltyCoreAPIClient)

    End Sub

    ''' <summary>
    ''' Rounds to the nearest multiple of dSmallestDenom, halves away from zero, as text in
    ''' m_CultureInfo, or in the current culture while that is Nothing.
    ''' </summary>
    Public Overridable Function RoundingForSmallestDenomination(dValue As Decimal, dSmallestDenom As Decimal) As String
        ' Divides, rounds to a whole count, then multiplies back: 12.37 with 0.05 gives 247.4,
        ' rounded to 247, then 12.35; 12.375 gives 247.5, rounded away from zero to 248, then
        ' 12.40, keeping two decimals from the multiplication. A dSmallestDenom of 0 throws
        ' DivideByZeroException.
        Dim dRounded As Decimal = Math.Round(dValue / dSmallestDenom, MidpointRounding.AwayFromZero) * dSmallestDenom
        ' The culture decides the decimal separator, so 12.40 may come out as "12,40".
        Return dRounded.ToString(If(m_CultureInfo, CultureInfo.CurrentCulture))
    End Function

    ''' <summary>
    ''' One row with AccountType and AccountValue for each account; an empty list gives no rows.
    ''' </summary>
    Public Overridable Function FillAccountValueDatagrid(ListOfTaLoyAccs As List(Of TaLoyAccount)) As DataTable
        ' Column types are fixed, so each dAccountValue must convert to Decimal when the row is
        ' added.
        Dim dtAccountValues As New DataTable()
        dtAccountValues.Columns.Add("AccountType", GetType(String))
        dtAccountValues.Columns.Add("AccountValue", GetType(Decimal))
        ' A list that is Nothing throws NullReferenceException here.
        For Each myTaLoyAcc As TaLoyAccount In ListOfTaLoyAccs
            ' Rows follow the list order; duplicate account types each get their own row.
            dtAccountValues.Rows.Add(myTaLoyAcc.szAccountType, myTaLoyAcc.dAccountValue)
        Next
        Return dtAccountValues
    End Function


End Class
