Partial Public Class FormPayTyp6
    Inherits FormBase
End Class
