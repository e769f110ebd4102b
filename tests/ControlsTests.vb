Imports System.Drawing.Drawing2D

' The GarvoZo controls hosted on a form, as the README's example hosts them.
Public Class ControlsTests

    ''' <summary>
    ''' The form that hosts the control under test; Hosted replaces it for each test and CloseHost
    ''' disposes it after each test.
    ''' </summary>
    Private m_frmHost As Form

    ''' <summary>
    ''' Adds ctlNew to a fresh form and shows it before any test step, so the control and its child
    ''' buttons exist and are on screen when a test reaches into them by name. It returns the same
    ''' control, so a test can create and host it in one expression.
    ''' </summary>
    Private Function Hosted(Of T As Control)(ByVal ctlNew As T) As T
        m_frmHost = New Form
        m_frmHost.Controls.Add(ctlNew)
        m_frmHost.Show()
        Pump(400)
        Return ctlNew
    End Function

    <TearDown>
    Public Sub CloseHost()
        ' Disposing the host form also disposes the control on it, so no control from one test
        ' lingers into the next.
        m_frmHost.Dispose()
        Pump(200)
    End Sub

    <Test>
    Public Sub ColorPaletteRaisesThePresetOnClickSpaceAndReturn()
        Dim ctlPalette As GarvoZo.ctlColor = Hosted(New GarvoZo.ctlColor)
        Dim lstColors As New List(Of Integer)
        AddHandler ctlPalette.SelectColor, Sub(sender, e) lstColors.Add(e.clrColor.ToArgb())

        DirectCast(Member(ctlPalette, "btnColor63"), Button).PerformClick()
        ' Space presses the button and clicks it on release, as a keyboard does.
        Invoke(Member(ctlPalette, "btnColor11"), "OnKeyDown", New KeyEventArgs(Keys.Space))
        Invoke(Member(ctlPalette, "btnColor11"), "OnKeyUp", New KeyEventArgs(Keys.Space))
        Invoke(Member(ctlPalette, "btnColor18"), "OnKeyDown", New KeyEventArgs(Keys.Return))
        ' The A key must raise nothing, so the click, Space and Return give exactly three colours:
        ' btnColor63 gives 192,0,192, btnColor11 gives 63,0,0 and btnColor18 gives black.
        Invoke(Member(ctlPalette, "btnColor18"), "OnKeyDown", New KeyEventArgs(Keys.A))

        Assert.AreEqual(New Integer() {Color.FromArgb(192, 0, 192).ToArgb(), Color.FromArgb(63, 0, 0).ToArgb(), Color.Black.ToArgb()}, lstColors.ToArray())
        ' After the last pick the label shows black as three zero-padded fields, 000 for each
        ' channel.
        Assert.AreEqual("R:000 G:000 B:000", DirectCast(Member(ctlPalette, "lblRGB"), Label).Text)
    End Sub

    <Test>
    Public Sub ColorPaletteOtherDialogRaisesItsColour()
        Dim ctlPalette As GarvoZo.ctlColor = Hosted(New GarvoZo.ctlColor With {.Color = Color.FromArgb(10, 20, 30)})
        Dim lstColors As New List(Of Integer)
        AddHandler ctlPalette.SelectColor, Sub(sender, e) lstColors.Add(e.clrColor.ToArgb())

        ' The handler is registered before the click that opens the dialog, so it is waiting when
        ' the dialog appears. It finds the dialog by its type name and presses OK, so the control
        ' raises the colour it already held, 10,20,30.
        WhenShown(Function(frmOpen) frmOpen.GetType().Name = "DialogForm", Sub(frmOpen) FindButton(frmOpen, "OK").PerformClick())
        DirectCast(Member(ctlPalette, "btnElse"), Button).PerformClick()

        Assert.AreEqual(New Integer() {Color.FromArgb(10, 20, 30).ToArgb()}, lstColors.ToArray())
    End Sub

    ''' <summary>
    ''' Searches depth first through nested child controls and returns the first Button whose text
    ''' matches exactly, or Nothing when no control at any depth matches.
    ''' </summary>
    Private Shared Function FindButton(ByVal ctlParent As Control, ByVal strText As String) As Button
        For Each ctlChild As Control In ctlParent.Controls
            If TypeOf ctlChild Is Button AndAlso ctlChild.Text = strText Then Return DirectCast(ctlChild, Button)
            Dim btnFound As Button = FindButton(ctlChild, strText)
            If btnFound IsNot Nothing Then Return btnFound
        Next
        Return Nothing
    End Function

    <Test>
    Public Sub LinePickerRaisesStyleAndWidth()
        Dim ctlPicker As GarvoZo.ctlLine = Hosted(New GarvoZo.ctlLine)
        Dim lstLines As New List(Of String)
        AddHandler ctlPicker.SelectLine, Sub(sender, e) lstLines.Add(e.intDashStyle.ToString() & " " & e.intLienWidth)

        DirectCast(Member(ctlPicker, "btnLine3"), Button).PerformClick()
        DirectCast(Member(ctlPicker, "updWidth"), NumericUpDown).Value = 7
        Invoke(Member(ctlPicker, "btnLine5"), "OnKeyDown", New KeyEventArgs(Keys.Return))
        DirectCast(Member(ctlPicker, "btnNone"), Button).PerformClick()
        DirectCast(Member(ctlPicker, "updWidth"), NumericUpDown).Value = 9

        ' The four expected events trace the steps. btnLine3 gives Dash at width 1, setting the
        ' width to 7 raises Dash 7, and Return on btnLine5 gives DashDotDot 7. btnNone gives Solid
        ' 0. Setting the width to 9 after that adds no fifth event, and LienWidth stays 0.
        Assert.AreEqual(New String() {"Dash 1", "Dash 7", "DashDotDot 7", "Solid 0"}, lstLines.ToArray())
        Assert.AreEqual(0, ctlPicker.LienWidth)
    End Sub

    <Test>
    Public Sub BrushGridShowsItsButtonsAndColourButtons()
        Dim ctlGrid As GarvoZo.ctlBrush = Hosted(New GarvoZo.ctlBrush)

        Assert.IsTrue(ctlGrid.Visible)
        ' Both counts take only the grid's direct children: 56 buttons and 2 colour selectors.
        Assert.AreEqual(56, ctlGrid.Controls.OfType(Of Button)().Count())
        Assert.AreEqual(2, ctlGrid.Controls.OfType(Of GarvoZo.ColorSelect)().Count())
    End Sub

End Class
