' Stand-in for one member of Visual Basic's run-time library, IsNumeric, which fails here: under
' Mono it does not read full-width digits ("１２３４"), which Windows in Japanese reads as digits.
' A string is narrowed first, then Microsoft.VisualBasic's own IsNumeric does the work. It sits in
' the root namespace, so the program's IsNumeric calls bind to it as they stand.
Module IsNumericStandIn

    Function IsNumeric(ByVal Expression As Object) As Boolean
        If TypeOf Expression Is String Then Expression = StrConv(Expression, VbStrConv.Narrow)
        Return Microsoft.VisualBasic.Information.IsNumeric(Expression)
    End Function

End Module
