' Points a telescope mount at one fixed horizon position stored in Hiberna_conf.ini next to the
' executable. Guardar saves the form's azimuth and altitude to that file, and Form_Load loads them
' back. Each button reads the stored values in degrees, converts them to radians, and takes the
' site latitude and sidereal time from the telescope. AltAz2RaDec turns these into right ascension
' and declination. Hiber slews there and then stops tracking, while Despier syncs the mount to
' that position.
Imports System.IO
Public Class Hiberna
    Structure Coordenadas
        Dim Ra As Double
        Dim Dec As Double
    End Structure

    ''' <summary>
    ''' Alt, Az and Lat are in radians and LST is in hours; the result has Ra in hours within [0,
    ''' 24) and Dec in degrees. At latitude 0 and altitude 0 the declination reduces to asin(cos
    ''' Az), so Az 0 gives 90°.
    ''' </summary>
    Function AltAz2RaDec(Alt As Double, Az As Double, Lat As Double, LST As Double) As Coordenadas
        Dim GRADOS_RADIAN As Double = 57.29577951308232

        Dim Coord_GEO As New Coordenadas

        Dim Declinacion As Double = Math.Asin(Math.Sin(Lat) * Math.Sin(Alt) + Math.Cos(Lat) * Math.Cos(Az) * Math.Cos(Alt)) * GRADOS_RADIAN
        Dim seno As Double
        Dim Coseno As Double
        seno = Math.Sin(Az) * Math.Cos(Alt)
        Coseno = Math.Sin(Lat) * Math.Cos(Az) * Math.Cos(Alt) - Math.Cos(Lat) * Math.Sin(Alt)
        ' Atan only covers ±6 h. When Coseno is positive the result is moved 12 h into the other
        ' half, and the sign of seno picks the direction, so AnguloHorario stays within ±18 h.
        Dim AnguloHorario As Double = Math.Atan(seno / Coseno) * GRADOS_RADIAN / 15.0
        ' Example: if seno and Coseno are both positive and atan gives +2 h, the hour angle
        ' becomes -10 h.
        If (Coseno > 0.0) Then
            If (seno > 0.0) Then
                AnguloHorario -= 12.0
            Else
                AnguloHorario += 12.0
            End If
        End If

        ' With AnguloHorario within ±18 h and LST in [0, 24), one correction either way is enough.
        Dim AscensionRecta As Double = LST - AnguloHorario
        ' Example: LST 1 h and hour angle 5 h give -4 h, which wraps to 20 h; LST 22 h and hour
        ' angle -3 h give 25 h, which wraps to 1 h.
        If (AscensionRecta < 0.0) Then
            AscensionRecta += 24.0
        End If
        If (AscensionRecta >= 24.0) Then
            AscensionRecta -= 24.0
        End If

        Coord_GEO.Ra = AscensionRecta
        Coord_GEO.Dec = Declinacion
        Return Coord_GEO
    End Function

    ''' <summary>
    ''' Built from the running assembly's location, so the file is found there whatever the working
    ''' directory is.
    ''' </summary>
    Dim Config As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\Hiberna_conf.ini"

    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If IO.File.Exists(Config) Then
            Dim IniFile As New IniFile(Config)
            Me.Az.Value = CSng(IniFile.ReadValue("Hiberna", "Azimut"))
            Me.Alt.Value = CSng(IniFile.ReadValue("Hiberna", "Altitud"))
        End If
    End Sub

    Private Sub Guardar_Click(sender As System.Object, e As System.EventArgs) Handles Guardar.Click
        Dim IniFile As New IniFile(Config)
        IniFile.WriteValue("Hiberna", "Azimut", Me.Az.Value)
        IniFile.WriteValue("Hiberna", "Altitud", Me.Alt.Value)
    End Sub

    Private Sub Hiber_Click(sender As System.Object, e As System.EventArgs) Handles Hiber.Click
        Hiber.BackColor = Color.LightCoral
        Cursor.Current = Cursors.WaitCursor

        Dim Tele_guid As Guid = New Guid("6E429B65-53BF-4379-B6D7-F2334BCD8707")
        ' The object is created late bound from the CLSID, and Connected is read back after being
        ' set to detect a failed connection.
        Dim Telescope As POTH.Telescope = CType(Activator.CreateInstance(System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(Tele_guid)), POTH.Telescope)
        Telescope.Connected = True
        If Telescope.Connected = False Then
            MsgBox("ERROR: Problema de conexión con telescopio.")
            Hiber.BackColor = Color.Transparent
            Cursor.Current = Cursors.Default
        Else
            Dim IniFile As New IniFile(Config)

            ' Dividing by degrees per radian gives the radians AltAz2RaDec expects; the sidereal
            ' time stays in hours.
            Dim AzimutC As Double = IniFile.ReadValue("Hiberna", "Azimut") / 57.29577951308232
            Dim AltitudC As Double = IniFile.ReadValue("Hiberna", "Altitud") / 57.29577951308232
            Dim Latitud As Double = Telescope.SiteLatitude / 57.29577951308232
            Dim TSL As Double = Telescope.SiderealTime

            Dim RaDec As Coordenadas = AltAz2RaDec(AltitudC, AzimutC, Latitud, TSL)

            ' Tracking is made sure before the slew; after it, tracking is switched off or the
            ' user is asked to stop it, so the mount stays at the stored horizon position.
            If (Telescope.CanSetTracking) Then
                If Telescope.Tracking = False Then Telescope.Tracking = True
            Else
                While Telescope.Tracking = False
                    MsgBox("Inicie tracking de la montura.")
                End While
            End If
            Try
                Telescope.SlewToCoordinates(RaDec.Ra, RaDec.Dec)
                If (Telescope.CanSetTracking) Then
                    Telescope.Tracking = False
                Else
                    MsgBox("Pare tracking de la montura.")
                End If
            Finally
                ' Runs even if the slew throws, so the mount is always disconnected and the button
                ' colour and cursor are restored.
                Telescope.Connected = False
                Telescope = Nothing
                Hiber.BackColor = Color.Transparent
                Cursor.Current = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub Despier_Click(sender As System.Object, e As System.EventArgs) Handles Despier.Click

        Dim Tele_guid As Guid = New Guid("6E429B65-53BF-4379-B6D7-F2334BCD8707")
        Dim Telescope As POTH.Telescope = CType(Activator.CreateInstance(System.Runtime.InteropServices.Marshal.GetTypeFromCLSID(Tele_guid)), POTH.Telescope)
        Telescope.Connected = True
        If Telescope.Connected = False Then
            MsgBox("ERROR: Problema de conexión con telescopio.")
        Else
            Dim IniFile As New IniFile(Config)

            Dim AzimutC As Double = IniFile.ReadValue("Hiberna", "Azimut") / 57.29577951308232
            Dim AltitudC As Double = IniFile.ReadValue("Hiberna", "Altitud") / 57.29577951308232
            Dim Latitud As Double = Telescope.SiteLatitude / 57.29577951308232
            Dim TSL As Double = Telescope.SiderealTime

            Dim RaDec As Coordenadas = AltAz2RaDec(AltitudC, AzimutC, Latitud, TSL)

            If (Telescope.CanSetTracking) Then
                If Telescope.Tracking = False Then Telescope.Tracking = True
            Else
                While Telescope.Tracking = False
                    MsgBox("Inicie tracking de la montura.")
                End While
            End If
            Try
                ' Sync does not move the mount; it declares the current pointing equal to the
                ' stored position, converted with this moment's sidereal time.
                Telescope.SyncToCoordinates(RaDec.Ra, RaDec.Dec)
            Finally
                Telescope.Connected = False
                Telescope = Nothing
            End Try
        End If
    End Sub

End Class
