' Holds the settings of one command parameter in plain fields behind the IDataParameter interface,
' plus a layer-specific type, size, precision and scale. Constructors fill different subsets of
' these fields, and the properties read or replace them with no checks or conversion. The
' interface DbType and LayerDBType are stored separately, so setting one never changes the other.
Imports JalnoRo.Database.Types

Public Class DatabaseLayerParameter
    Implements IDataParameter

    Private _DbType As DbType
    ''' <summary>
    ''' Stays Input unless the eight-argument constructor or the Direction setter changes it.
    ''' </summary>
    Private _Direction As ParameterDirection = ParameterDirection.Input
    Private _ParameterName, _SourceColumn As String
    Private _SourceVersion As DataRowVersion
    Private _Value As Object
    ''' <summary>
    ''' IsNullable has no setter, so only the eight-argument constructor can make this False.
    ''' </summary>
    Private _isNullable As Boolean = True

    Private _Precision As Byte
    Private _Scale As Byte

    ''' <summary>
    ''' Any constructor without a DataType argument leaves this at VARCHAR. That includes the
    ''' name-and-value one, whatever type the value has.
    ''' </summary>
    Private _LayerDBType As DatabaseLayerDBType = DatabaseLayerDBType.VARCHAR
    ''' <summary>
    ''' Stays zero unless the three- or four-argument typed constructors or the Size setter supply
    ''' it.
    ''' </summary>
    Private _Size As Integer

    Public Sub New()

    End Sub
    Public Sub New(ByVal ParameterName As String, ByVal DataType As DatabaseLayerDBType)
        _ParameterName = ParameterName
        _LayerDBType = DataType
    End Sub
    ''' <summary>
    ''' Only the name and value are set. Type stays VARCHAR, size stays zero and direction stays
    ''' Input.
    ''' </summary>
    Public Sub New(ByVal ParameterName As String, ByVal Value As Object)
        _ParameterName = ParameterName
        _Value = Value
    End Sub
    Public Sub New(ByVal ParameterName As String, ByVal DataType As DatabaseLayerDBType, ByVal Size As Integer)
        _ParameterName = ParameterName
        _LayerDBType = DataType
        _Size = Size
    End Sub
    Public Sub New(ByVal ParameterName As String, ByVal DataType As DatabaseLayerDBType, ByVal Size As Integer, ByVal SourceColumn As String)
        _ParameterName = ParameterName
        _LayerDBType = DataType
        _Size = Size
        _SourceColumn = SourceColumn
    End Sub
    ''' <summary>
    ''' Fills every setting except Size, which stays zero. Set Size afterwards if the layer needs a
    ''' length.
    ''' </summary>
    Public Sub New(ByVal ParameterName As String, ByVal DataType As DatabaseLayerDBType, ByVal Direction As ParameterDirection, ByVal isNullable As Boolean, ByVal Precision As Byte, ByVal Scale As Byte, ByVal Version As DataRowVersion, ByVal Value As Object)
        _ParameterName = ParameterName
        _LayerDBType = DataType
        _SourceColumn = SourceColumn
        _Direction = Direction
        _isNullable = isNullable
        _Precision = Precision
        _Scale = Scale
        _SourceVersion = Version
        _Value = Value
    End Sub

    ''' <summary>
    ''' Independent of LayerDBType and set by no constructor, so it starts at DbType's zero value,
    ''' AnsiString. Callers must assign it themselves if it matters.
    ''' </summary>
    Public Property DbType() As System.Data.DbType Implements System.Data.IDataParameter.DbType
        Get
            Return _DbType
        End Get
        Set(ByVal value As System.Data.DbType)
            _DbType = value
        End Set
    End Property
    Public Property Direction() As System.Data.ParameterDirection Implements System.Data.IDataParameter.Direction
        Get
            Return _Direction
        End Get
        Set(ByVal value As System.Data.ParameterDirection)
            _Direction = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only here, so after construction the value cannot be changed through this class.
    ''' </summary>
    Public ReadOnly Property IsNullable() As Boolean Implements System.Data.IDataParameter.IsNullable
        Get
            Return _isNullable
        End Get
    End Property
    Public Property ParameterName() As String Implements System.Data.IDataParameter.ParameterName
        Get
            Return _ParameterName
        End Get
        Set(ByVal value As String)
            _ParameterName = value
        End Set
    End Property
    Public Property SourceColumn() As String Implements System.Data.IDataParameter.SourceColumn
        Get
            Return _SourceColumn
        End Get
        Set(ByVal value As String)
            _SourceColumn = value
        End Set
    End Property
    Public Property SourceVersion() As System.Data.DataRowVersion Implements System.Data.IDataParameter.SourceVersion
        Get
            Return _SourceVersion
        End Get
        Set(ByVal value As System.Data.DataRowVersion)
            _SourceVersion = value
        End Set
    End Property
    ''' <summary>
    ''' Stored and returned as given, with no check against LayerDBType, Size or IsNullable.
    ''' </summary>
    Public Property Value() As Object Implements System.Data.IDataParameter.Value
        Get
            Return _Value
        End Get
        Set(ByVal value As Object)
            _Value = value
        End Set
    End Property
    ''' <summary>
    ''' The layer's own type. Unlike DbType, every typed constructor sets it.
    ''' </summary>
    Public Property LayerDBType() As DatabaseLayerDBType
        Get
            Return _LayerDBType
        End Get
        Set(ByVal value As DatabaseLayerDBType)
            _LayerDBType = value
        End Set
    End Property
    Public Property Size() As Integer
        Get
            Return _Size
        End Get
        Set(ByVal value As Integer)
            _Size = value
        End Set
    End Property
    ''' <summary>
    ''' A Byte, so Precision and Scale range from 0 to 255. Nothing checks that Scale does not
    ''' exceed Precision.
    ''' </summary>
    Public Property Precision() As Byte
        Get
            Return _Precision
        End Get
        Set(ByVal value As Byte)
            _Precision = value
        End Set
    End Property
    Public Property Scale() As Byte
        Get
            Return _Scale
        End Get
        Set(ByVal value As Byte)
            _Scale = value
        End Set
    End Property
End Class
