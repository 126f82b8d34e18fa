' STAND-IN, not the real thing: the POTH telescope hub is a COM device driver program for Windows,
' which no registry serves and Mono cannot load. This library holds the type Telescope with only the
' members that Hiberna.vb calls, and a plain simulated mount that implements it under the hub's CLSID
' and ProgId, so that the form builds. Under Mono the form's Marshal.GetTypeFromCLSID still throws.
Imports System.Runtime.InteropServices

Public Interface Telescope
    Property Connected As Boolean
    ReadOnly Property SiteLatitude As Double
    ReadOnly Property SiderealTime As Double
    ReadOnly Property CanSetTracking As Boolean
    Property Tracking As Boolean
    Sub SlewToCoordinates(RightAscension As Double, Declination As Double)
    Sub SyncToCoordinates(RightAscension As Double, Declination As Double)
End Interface

''' <summary>
''' A simulated mount at latitude 40° on the Greenwich meridian, whose sidereal time follows the clock.
''' </summary>
<ComVisible(True), Guid("6E429B65-53BF-4379-B6D7-F2334BCD8707"), ProgId("POTH.Telescope")>
Public Class TelescopeClass
    Implements Telescope

    Private _Connected As Boolean
    Private _Tracking As Boolean

    Property Connected As Boolean Implements Telescope.Connected
        Get
            Return _Connected
        End Get
        Set(value As Boolean)
            _Connected = value
        End Set
    End Property

    ReadOnly Property SiteLatitude As Double Implements Telescope.SiteLatitude
        Get
            Return 40.0
        End Get
    End Property

    ''' <summary>Greenwich mean sidereal time in hours, within [0, 24).</summary>
    ReadOnly Property SiderealTime As Double Implements Telescope.SiderealTime
        Get
            Dim Days As Double = (DateTime.UtcNow - New DateTime(2000, 1, 1, 12, 0, 0, DateTimeKind.Utc)).TotalDays
            Dim Hours As Double = (18.697374558 + 24.06570982441908 * Days) Mod 24.0
            Return If(Hours < 0.0, Hours + 24.0, Hours)
        End Get
    End Property

    ReadOnly Property CanSetTracking As Boolean Implements Telescope.CanSetTracking
        Get
            Return True
        End Get
    End Property

    Property Tracking As Boolean Implements Telescope.Tracking
        Get
            Return _Tracking
        End Get
        Set(value As Boolean)
            _Tracking = value
        End Set
    End Property

    Sub SlewToCoordinates(RightAscension As Double, Declination As Double) Implements Telescope.SlewToCoordinates
        If Not _Tracking Then Throw New InvalidOperationException("Tracking is off.")
        CheckCoordinates(RightAscension, Declination)
    End Sub

    Sub SyncToCoordinates(RightAscension As Double, Declination As Double) Implements Telescope.SyncToCoordinates
        CheckCoordinates(RightAscension, Declination)
    End Sub

    Private Sub CheckCoordinates(RightAscension As Double, Declination As Double)
        If Not _Connected Then Throw New InvalidOperationException("Not connected.")
        If RightAscension < 0.0 OrElse RightAscension >= 24.0 OrElse Math.Abs(Declination) > 90.0 Then
            Throw New ArgumentOutOfRangeException("RightAscension", "Coordinates out of range.")
        End If
    End Sub
End Class
