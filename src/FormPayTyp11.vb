Partial Public Class FormPayTyp11
    Inherits FormBase
End Class
