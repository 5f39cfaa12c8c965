''' <summary>
''' Holds one named, typed action argument and can join an array of them into a single readable
''' line.
''' </summary>
<System.Serializable()> Public Structure ActionParameter
    Public Name As String
    Public Value As Object
    Public Type As ActionParameterType

    Public Sub New(ByVal ParameterName As String, ByVal ParameterValue As Object, Optional ByVal ParameterType As ActionParameterType = ActionParameterType.NormalActionParameter)
        Name = ParameterName
        Value = ParameterValue
        Type = ParameterType
    End Sub

    Public Shared Function ArrayToString(ByVal oParameters() As ActionParameter) As String
        Dim sString As String = ""
        Dim i As Integer
        ' An empty array has upper bound -1, so the loop is skipped and an empty string is
        ' returned.
        For i = 0 To UBound(oParameters)
            If sString <> "" Then sString += ", "
            ' Pairs print as Name: Value, comma-separated; for example ("A",1),("B",2) gives "A:
            ' 1, B: 2".
            sString += oParameters(i).Name & ": " & oParameters(i).Value
        Next
        Return sString
    End Function

End Structure
