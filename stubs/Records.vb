' Stand-in for the POS's records and its loyalty web service client.
Namespace ZalviBex.TechServices.Database.PersistenceManager

    Public Class TA
    End Class

    Public Class ModCntr
    End Class

    Public Class TaMediaRec
    End Class

    Public Class TaMediaMemberDetailRec
    End Class

    Public Class TaSerialized
    End Class

    Public Class TaPayOnCustAccount
    End Class

    Public Class TaLoyalty
    End Class

    Public Class TaLoyAccount
        Public szAccountType As String
        Public dAccountValue As Decimal
    End Class

    Public Class CUST
    End Class

    Public Class PAYMENT
    End Class

    Public Class PlugInResult
    End Class

End Namespace

Namespace ZalviBex.Enterprise.Loyalty.Web.Services.CoreAPI

    Public Class TPLoyaltyCoreAPIClient
    End Class

    Public Class Account
    End Class

End Namespace
