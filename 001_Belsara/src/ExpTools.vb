' Extracts the member name or PropertyInfo from a lambda whose body is a plain member access, so
' callers can name a property without a string literal.
Imports System.Linq.Expressions
Imports System.Reflection

Public Class ExpTools
    ''' <summary>
    ''' EX:GetPropName(Function() Me.DocumentNumber)  ==>  "DocumentNumber"
    ''' </summary>
    Shared Function GetPropName(Of TProp)(ByVal expression As Expression(Of Func(Of TProp))) As String
        Return CType(expression.Body, MemberExpression).Member.Name
    End Function

    ''' <summary>
    ''' EX:GetPropInfo(Function() Me.DocumentNumber)  ==>  PropertyInfo
    ''' </summary>
    Shared Function GetPropInfo(Of TProp)(ByVal expression As Expression(Of Func(Of TProp))) As PropertyInfo
        ' Returns Nothing when the accessed member is a field rather than a property.
        Return TryCast(CType(expression.Body, MemberExpression).Member, PropertyInfo)
    End Function

End Class
