' Stand-in for the battery reading that Mono's SystemInformation.PowerStatus does not give on Linux
' (it throws NotImplementedException there). Compiled into src/App.vbproj.
Imports System.IO

Public Module BatteryStatus

    ' The battery's charge as a fraction of 1, as PowerStatus.BatteryLifePercent gives it: from the
    ' platform where it works, else from the first battery under /sys/class/power_supply, else
    ' 255 % (2.55), which PowerStatus answers for a machine without a battery.
    Public ReadOnly Property BatteryLifePercent() As Single
        Get
            Try
                Return SystemInformation.PowerStatus.BatteryLifePercent
            Catch ex As NotImplementedException
            End Try
            Const POWER_SUPPLY As String = "/sys/class/power_supply"
            If Directory.Exists(POWER_SUPPLY) Then
                Dim strDirs() As String = Directory.GetDirectories(POWER_SUPPLY)
                Array.Sort(strDirs)
                For Each strDir As String In strDirs
                    Dim strCapacity As String = Path.Combine(strDir, "capacity")
                    If File.Exists(strCapacity) Then
                        Return CSng(Integer.Parse(File.ReadAllText(strCapacity).Trim()) / 100)
                    End If
                Next
            End If
            Return 2.55F
        End Get
    End Property

End Module
