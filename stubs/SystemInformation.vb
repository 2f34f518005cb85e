' Stand-in for System.Windows.Forms.SystemInformation.PowerStatus, which Mono does not implement.
' Compiled into the program only when it is not built on Windows. The battery is read from a Linux
' power-supply folder (files capacity and status): /sys/class/power_supply/BAT0, or the folder named
' by the environment variable POWER_SUPPLY_DIR. No folder means NoSystemBattery.
Public Class SystemInformation

    Public Class PowerStatusInfo
        Public BatteryChargeStatus As BatteryChargeStatus = BatteryChargeStatus.NoSystemBattery
        Public BatteryLifePercent As Single
    End Class

    Public Shared ReadOnly Property PowerStatus As PowerStatusInfo
        Get
            Dim ps As New PowerStatusInfo
            Dim dir As String = Environment.GetEnvironmentVariable("POWER_SUPPLY_DIR")
            If dir = "" Then dir = "/sys/class/power_supply/BAT0"
            If Not IO.Directory.Exists(dir) Then Return ps

            Dim capacity As Integer = CInt(IO.File.ReadAllText(IO.Path.Combine(dir, "capacity")).Trim)
            ps.BatteryLifePercent = capacity / 100
            ps.BatteryChargeStatus = If(capacity < 33, BatteryChargeStatus.Low, BatteryChargeStatus.High)
            If IO.File.ReadAllText(IO.Path.Combine(dir, "status")).Trim = "Charging" Then
                ps.BatteryChargeStatus = ps.BatteryChargeStatus Or BatteryChargeStatus.Charging
            End If
            Return ps
        End Get
    End Property

End Class
