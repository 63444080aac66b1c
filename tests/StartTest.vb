''' <summary>
''' Runs the application through its startup object, then lets a one-shot timer grab and close the
''' first open form so the test can check its type, opacity and centring.
''' </summary>
Public Class StartTest
    <Fact>
    Public Sub StartOpensTranslucentCentredForm3AndClosingEndsRun()
        ' Typed as Object, so Run below is called late-bound.
        Dim app As Object = Activator.CreateInstance(GetType(KX_ScreenShot_Pro.Form3).Assembly.GetType("KX_ScreenShot_Pro.My.MyApplication"))
        Dim shown As Form = Nothing
        Dim bounds As Rectangle
        Dim timer As New Timer With {.Interval = 500}
        ' Ticks on the UI thread once Run's message loop starts, and stopping first limits it to
        ' one tick.
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   shown = Application.OpenForms(0)
                                   ' Bounds are copied before Close, since the form may be
                                   ' disposed afterwards.
                                   bounds = shown.Bounds
                                   shown.Close()
                               End Sub
        timer.Start()
        app.Run(New String() {})
        Assert.IsType(Of KX_ScreenShot_Pro.Form3)(shown)
        Assert.Equal(0.45, shown.Opacity)
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Integer-halved centres can disagree by a pixel, so ±1 is allowed.
        Assert.InRange(bounds.Left + bounds.Width \ 2 - (area.Left + area.Width \ 2), -1, 1)
        Assert.InRange(bounds.Top + bounds.Height \ 2 - (area.Top + area.Height \ 2), -1, 1)
    End Sub
End Class
