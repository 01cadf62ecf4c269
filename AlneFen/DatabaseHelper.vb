Imports JalnoRo.Database

Public Module DatabaseHelper

    ''' <summary>Stores an error shown in the error dialog, with its time and stack trace.</summary>
    Public Function AddError(ByVal ErrorText As String, ByVal Source As String) As Boolean
        Dim p(2) As DatabaseLayerParameter
        p(0) = New DatabaseLayerParameter("@datum", Types.DatabaseLayerDBType.DATETIME) With {.Value = Now}
        p(1) = New DatabaseLayerParameter("@tekst", Types.DatabaseLayerDBType.VARCHAR) With {.Value = ErrorText}
        p(2) = New DatabaseLayerParameter("@izvor", Types.DatabaseLayerDBType.VARCHAR) With {.Value = Source}
        Return Variables.Common.ExecuteSQL("INSERT INTO interest_greska (datum, tekst, izvor) VALUES (@datum, @tekst, @izvor)", p)
    End Function

    Public Function GetParameterValue(ByVal Parameters() As DatabaseLayerParameter, ByVal ParameterName As String) As Object
        ' A Nothing or empty array returns DBNull.Value, the same result as a name that matches no
        ' parameter.
        If Parameters Is Nothing OrElse Parameters.Length <= 0 Then Return System.DBNull.Value
        Dim s As String = ""
        For Each par As DatabaseLayerParameter In Parameters
            ' Colons and at signs are removed from each stored name before an uppercase compare,
            ' so "@Datum" and ":DATUM" both match "datum", but a lookup name that still carries
            ' "@" never matches.
            s = par.ParameterName.Replace(":", "").Replace("@", "").ToUpper
            ' With duplicate names, the first match in array order wins.
            If ParameterName.ToUpper = s Then Return par.Value
        Next
        Return System.DBNull.Value
    End Function

End Module
