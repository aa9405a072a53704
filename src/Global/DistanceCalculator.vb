''' <summary>
''' Distance between the store and a destination for the delivery fee.
''' </summary>
Module DistanceCalculator
    ''' <summary>
    ''' Earth radius in km, the same as the order screen's MapGetDistance.
    ''' </summary>
    Private Const 지구반경km As Double = 6376.5

    Public Enum DistanceUnit
        Meters = 0
        Meter = 0
        Kilometers = 1
    End Enum

    ''' <summary>
    ''' The panel the distance display is shown on, set up by the order screen when one of the
    ''' distance modes is on.
    ''' </summary>
    Private _hostPanel As Control

    Public Sub Initialize(ByVal hostPanel As Control)
        _hostPanel = hostPanel
    End Sub

    ''' <summary>
    ''' Great-circle (haversine) distance between two points given in degrees, in the unit asked.
    ''' </summary>
    Public Function CalculateDistance(ByVal dLat1 As Double, ByVal dLng1 As Double, ByVal dLat2 As Double, ByVal dLng2 As Double, ByVal unit As DistanceUnit) As Double
        Dim rLat1 As Double = dLat1 * Math.PI / 180
        Dim rLat2 As Double = dLat2 * Math.PI / 180
        Dim dLat As Double = rLat2 - rLat1
        Dim dLng As Double = (dLng2 - dLng1) * Math.PI / 180
        Dim a As Double = Math.Sin(dLat / 2) ^ 2 + Math.Cos(rLat1) * Math.Cos(rLat2) * Math.Sin(dLng / 2) ^ 2
        Dim km As Double = 2 * 지구반경km * Math.Atan2(Math.Sqrt(a), Math.Sqrt(1 - a))
        If unit = DistanceUnit.Kilometers Then Return km
        Return km * 1000
    End Function
End Module
