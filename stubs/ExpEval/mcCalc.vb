' Stand-in for the maker's ExpEval library: mcCalc.evaluate hands the expression on to NCalc (package
' NCalcSync), written from the calls in DocuPro (frmReceipt.DocumentHelpers.vb HasAutoFileNumber, Automation/Documents/
' Document.vb getAutoFileNumber, LabelDefinition.vb ReplaceCalculatedFields, modMain.NewDocuments.vb CalcFee).

Namespace ExpEval

    Public Class mcCalc

        ''' <summary>
        ''' Evaluates one expression and returns its value: True/False for a condition such as
        ''' "12 >= 4 AND 'GOVERNMENT AGENCY' = 'GOVERNMENT AGENCY'", a Double for arithmetic such as
        ''' "(min(5,6)*10)+(max(6-5,0)*6)" (56), a String for a quoted text. Function names are
        ''' case-insensitive; Iif(condition, whenTrue, whenFalse) is added to NCalc's own functions.
        ''' An expression the evaluator cannot read throws its exception to the caller.
        ''' </summary>
        Public Function evaluate(ByVal expression As String) As Object
            Dim exp As New NCalc.Expression(expression, NCalc.ExpressionOptions.IgnoreCaseAtBuiltInFunctions)
            Dim iif As NCalc.Handlers.ExpressionFunction =
                Function(args) If(CBool(args.Evaluate(0)), args.Evaluate(1), args.Evaluate(2))
            For Each name As String In {"Iif", "IIf", "IIF", "iif"}
                exp.Functions(name) = iif
            Next

            ' Numbers of any width come back as a Double; True/False, text and the rest as they are.
            Dim result As Object = exp.Evaluate()
            If result Is Nothing Then Return Nothing
            Select Case Type.GetTypeCode(result.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return Convert.ToDouble(result, Globalization.CultureInfo.InvariantCulture)
                Case Else
                    Return result
            End Select
        End Function

    End Class

End Namespace
