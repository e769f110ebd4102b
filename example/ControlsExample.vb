' Hosts the three GarvoZo controls on one form and writes what they raise to the console.
Module ControlsExample

    Sub Main()
        Dim frmHost As New Form With {.Text = "GarvoZo controls", .ClientSize = New Size(580, 260)}

        Dim objColor As New GarvoZo.ctlColor With {.Location = New Point(10, 10)}
        AddHandler objColor.SelectColor, Sub(sender, e) Console.WriteLine("SelectColor: " & e.clrColor.ToString())

        Dim objLine As New GarvoZo.ctlLine With {.Location = New Point(200, 10)}
        AddHandler objLine.SelectLine, Sub(sender, e) Console.WriteLine("SelectLine: " & e.intDashStyle.ToString() & " width " & e.intLienWidth)

        Dim objBrush As New GarvoZo.ctlBrush With {.Location = New Point(380, 10)}

        frmHost.Controls.AddRange(New Control() {objColor, objLine, objBrush})
        Application.Run(frmHost)
    End Sub

End Module
