''' <summary>
''' Pie slice whose value, color and key name are set through inherited members. PiecePercent is
''' stored as given, and SweepAngle is always derived from it as 360 times percent over 100, so 25
''' percent gives 90 degrees. A value assigned to SweepAngle is stored separately and does not
''' change what the getter returns.
''' </summary>
Public Class PieSlice
    Inherits Base.BaseChunk

#Region "Fields and Properties"
    Private _sweepAngle As Decimal = 0
    Private _PiecePercent As Decimal = 0
#End Region


#Region "Constructors"
    Public Sub New(ByVal decValue As Decimal, ByVal cColor As Color, ByVal sKeyName As String)
        Value = decValue
        Color = cColor
        KeyName = sKeyName
    End Sub
#End Region

#Region "Public Overrides Methods"

    Friend Property PiecePercent() As Decimal
        Get
            Return _PiecePercent
        End Get
        Set(ByVal Value As Decimal)
            _PiecePercent = Value
        End Set
    End Property

    Friend Property SweepAngle() As Decimal
        Get
            Return 360 * (_PiecePercent / 100)
        End Get
        Set(ByVal Value As Decimal)
            _sweepAngle = Value
        End Set
    End Property

#End Region

End Class
