Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Conditions of a Retrieve call. Field and operator go into the SQL text as written by the
    ''' caller; each value becomes a parameter.
    ''' </summary>
    Public Class Criteria
        Private ReadOnly Conditions As New StringBuilder
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>Conjunction joins this condition to the previous one; "" means AND.</summary>
        Public Sub Add(ByVal FieldName As String, ByVal ComparisonOperator As String, ByVal Value As Object, ByVal Conjunction As String)
            If Values.Count > 0 Then
                Conditions.Append(" " & IIf(Conjunction = "", "AND", Conjunction) & " ")
            End If
            Conditions.Append(FieldName & " " & ComparisonOperator & " @p" & Values.Count)
            Values.Add(Value)
        End Sub

        Public Sub Clear()
            Conditions.Clear()
            Values.Clear()
        End Sub

        Friend Function WhereClause() As String
            If Values.Count = 0 Then Return ""
            Return " WHERE " & Conditions.ToString
        End Function
    End Class

End Namespace
