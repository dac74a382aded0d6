Imports System.Text.RegularExpressions

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Conditions of a RetrieveAsDt-style lookup: field, operator, value and the joiner (And/Or) to the next one.</summary>
    Public Class Criteria
        Private Shared ReadOnly Operators() As String = {"=", "<>", "!=", "<", ">", "<=", ">=", "LIKE"}
        Private ReadOnly _conditions As New List(Of Tuple(Of String, String, Object, String))

        Public Sub Add(ByVal field As String, ByVal [operator] As String, ByVal value As Object, ByVal joiner As String)
            Dim op As String = [operator].Trim().ToUpperInvariant()
            Dim join As String = If(joiner, "").Trim().ToUpperInvariant()
            If Not Regex.IsMatch(field, "^[A-Za-z_][A-Za-z0-9_]*$") Then Throw New ArgumentException("Invalid field name: " & field)
            If Not Operators.Contains(op) Then Throw New ArgumentException("Invalid operator: " & [operator])
            If join <> "" AndAlso join <> "AND" AndAlso join <> "OR" Then Throw New ArgumentException("Invalid joiner: " & joiner)
            _conditions.Add(Tuple.Create(field, op, value, If(join = "", "AND", join)))
        End Sub

        Public Sub Clear()
            _conditions.Clear()
        End Sub

        ''' <summary>The conditions as " WHERE (...)" (bracketed, so callers may add conditions), their values appended to values as @p parameters numbered on from it.</summary>
        Public Function ToWhere(ByVal values As List(Of Object)) As String
            Dim sql As String = ""
            For i As Integer = 0 To _conditions.Count - 1
                If i > 0 Then sql &= " " & _conditions(i - 1).Item4 & " "
                sql &= _conditions(i).Item1 & " " & _conditions(i).Item2 & " @p" & values.Count
                values.Add(_conditions(i).Item3)
            Next
            Return If(sql = "", "", " WHERE (" & sql & ")")
        End Function
    End Class
End Namespace
