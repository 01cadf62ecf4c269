Imports JalnoRo.Database

Public Module DatabaseHelper

    Public Function AddError(ByVal ErrorText As String, ByVal Source As String) As Boolean
        Return True
    End Function

    Public Function GetParameterValue(ByVal Parameters() As DatabaseLayerParameter, ByVal ParameterName As String) As Object
        If Parameters Is Nothing OrElse Parameters.Length <= 0 Then Return System.DBNull.Value
        Dim s As String = ""
        For Each par As DatabaseLayerParameter In Parameters
            s = par.ParameterName.Replace(":", "").Replace("@", "").ToUpper
            If ParameterName.ToUpper = s Then Return par.Value
        Next
        Return System.DBNull.Value
    End Function

End Module
