Public Class ToolTests
    Inherits ProgramTest
    ' WMM 2025 test values: declination at sea level, 2025.0 and 2027.5
    <Theory>
    <InlineData(2025.0, 80, 0, 1.28)>
    <InlineData(2025.0, 0, 120, -0.16)>
    <InlineData(2025.0, -80, 240, 68.78)>
    <InlineData(2027.5, 80, 0, 2.59)>
    <InlineData(2027.5, 0, 120, -0.24)>
    <InlineData(2027.5, -80, 240, 68.49)>
    Public Sub MagVarMatchesWmm2025(year As Double, lat As Double, lon As Double, decl As Double)
        Dim onDate = New Date(CInt(Math.Floor(year)), 1, 1).AddDays((year - Math.Floor(year)) * 365.25)
        Assert.InRange(MagVar(lat * Math.PI / 180, lon * Math.PI / 180, onDate), decl - 0.1, decl + 0.1)
    End Sub
End Class
