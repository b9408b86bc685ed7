' Stand-in for the outside GPS library that frmGridConverter imports (it can't be had here): only the
' members the Grid Converter calls. The WGS84 transverse Mercator projection is ProjNET's.
Imports ProjNet.CoordinateSystems
Imports ProjNet.CoordinateSystems.Transformations

Namespace Global.GPS

    Public Enum CoordinateType
        Latitude
        Longitude
    End Enum

    Public Enum UTMLat
        North
        South
    End Enum

    ''' <summary>Signed decimal degrees (S and W negative); ToString gives degrees and decimal minutes.</summary>
    Public Class Coordinate
        Friend ReadOnly Degrees As Double
        Private ReadOnly Kind As CoordinateType

        Public Sub New(ByVal value As Double, ByVal type As CoordinateType)
            Degrees = value
            Kind = type
        End Sub

        Public Overrides Function ToString() As String
            If Kind = CoordinateType.Latitude Then Return Global.Search_Area_Calculator.ConvLatDecDeg(Degrees)
            Return Global.Search_Area_Calculator.ConvLonDecDeg(Degrees)
        End Function
    End Class

    Public Class UTM
        Public UTMLatitudeHemisphere As UTMLat
        Private ReadOnly _Zone As Integer
        Private ReadOnly _Easting, _Northing As Double

        Public Sub New(ByVal northing As String, ByVal easting As String, ByVal zone As String)
            _Northing = CDbl(northing)
            _Easting = CDbl(easting)
            _Zone = CInt(zone)
        End Sub

        Public Sub New(ByVal lat As Coordinate, ByVal lon As Coordinate)
            _Zone = CInt(Math.Floor((lon.Degrees + 180) / 6)) Mod 60 + 1
            UTMLatitudeHemisphere = If(lat.Degrees < 0, UTMLat.South, UTMLat.North)
            Dim xy() As Double = Transform(True).Transform(New Double() {lon.Degrees, lat.Degrees})
            _Easting = xy(0)
            _Northing = xy(1)
        End Sub

        ' Geographic WGS84 to this zone's UTM (k0 0.9996, false easting 500000, false northing 10000000 in the south), or back.
        Private Function Transform(ByVal toUTM As Boolean) As MathTransform
            Dim geo As CoordinateSystem = GeographicCoordinateSystem.WGS84
            Dim grid As CoordinateSystem = ProjectedCoordinateSystem.WGS84_UTM(_Zone, UTMLatitudeHemisphere = UTMLat.North)
            Dim factory As New CoordinateTransformationFactory()
            If toUTM Then Return factory.CreateFromCoordinateSystems(geo, grid).MathTransform
            Return factory.CreateFromCoordinateSystems(grid, geo).MathTransform
        End Function

        Private Function LonLat() As Double()
            Return Transform(False).Transform(New Double() {_Easting, _Northing})
        End Function

        Public ReadOnly Property Latitude() As Coordinate
            Get
                Return New Coordinate(LonLat()(1), CoordinateType.Latitude)
            End Get
        End Property

        Public ReadOnly Property Longitude() As Coordinate
            Get
                Return New Coordinate(LonLat()(0), CoordinateType.Longitude)
            End Get
        End Property

        Public ReadOnly Property Zone() As Integer
            Get
                Return _Zone
            End Get
        End Property

        Public ReadOnly Property Easting() As Double
            Get
                Return _Easting
            End Get
        End Property

        Public ReadOnly Property Northing() As Double
            Get
                Return _Northing
            End Get
        End Property
    End Class
End Namespace
