' Declares one public database value-kind enumeration inside a module, so code in the same
' namespace can name it without the module prefix.
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports System.Data.SqlClient


Public Module Types
    ''' <summary>
    ''' DBTypes.....
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DatabaseLayerDBType
        BINARY
        DATETIME
        GUID
        NUMBER
        VARCHAR
        ''' <summary>
        ''' Brackets escape the Visual Basic keyword Boolean so it can serve as an enum member name.
        ''' </summary>
        [BOOLEAN]
        CURSOR
    End Enum

End Module
