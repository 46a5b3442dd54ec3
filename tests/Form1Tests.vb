Public Class Form1Tests

    ' Reaches the form's private state, which only its modal dialogs would otherwise set.
    Private Shared Function Field(ByVal name As String) As FieldInfo
        ' If the name doesn't match a private instance field, GetField gives Nothing, so the
        ' caller's SetValue or GetValue fails.
        Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    ' Shows the form with an image as Select Image leaves it, and catches what the stand-in prints.
    Private Shared Function Prepare(ByVal form As Form1, ByVal image As Bitmap) As IO.StringWriter
        Field("bmp").SetValue(form, image)
        Field("imgWidth").SetValue(form, image.Width)
        Field("imgHeight").SetValue(form, image.Height)
        form.Show()
        form.Play1.Enabled = True
        Dim out As New IO.StringWriter()
        Console.SetOut(out)
        Return out
    End Function

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddMinutes(1)
        Do Until done()
            Assert.True(Date.Now < deadline, "timed out")
            ' Pumps pending window messages and timer ticks while waiting, so the form can keep
            ' updating on this thread.
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    Private Shared Sub AssertInputsBack(ByVal form As Form1, ByVal runAgain As Boolean)
        ' Fixed at 1 in this stub, whereas Inventor's Documents.Count reports how many documents
        ' are actually open.
        Assert.True(form.Button1.Enabled AndAlso form.HoleOffset.Enabled AndAlso form.SheetOffset.Enabled AndAlso form.Thickness.Enabled)
        Assert.Equal(runAgain, form.Play1.Enabled)
        Assert.False(form.CancelRun.Enabled)
    End Sub

    <Fact>
    Public Sub StartingTheFormConnectsToInventorAndRecordsThatItStartedIt()
        Using form As New Form1()
            Assert.NotNull(Field("_invApp").GetValue(form))
            Assert.True(Field("_started").GetValue(form))
            Assert.Equal("Select image and RUN to create a bore-plate", form.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RunBuildsThePlateAndDrillsEachNonWhitePixelBottomRowFirst()
        Dim image As New Bitmap(2, 2)
        image.SetPixel(0, 0, Color.White)
        image.SetPixel(1, 0, Color.FromArgb(128, 128, 128))
        image.SetPixel(0, 1, Color.Black)
        image.SetPixel(1, 1, Color.FromArgb(64, 64, 64))
        Using form As New Form1()
            Dim out = Prepare(form, image)
            form.Play1.PerformClick()
            ' A disabled Cancel button is what these tests take as the end of a run.
            WaitFor(Function() Not form.CancelRun.Enabled)

            ' The white pixel is skipped and the bottom row is drilled first. The expected
            ' diameters equal (255 − gray)/255: black gives 1, 64 gives 191/255 ≈ 0.749, and 128
            ' gives 127/255 ≈ 0.498. Neighbouring holes are 1.1 apart.
            Assert.Equal({"Rectangle from (-0.5, -0.5) to (2.7, 2.7)",
                          "Extrusion of 0.1",
                          "Hole at 1 from edge 2 and 1 from edge 1, diameter 1",
                          "Hole at 2.1 from edge 2 and 1 from edge 1, diameter 0.749019607843137",
                          "Hole at 2.1 from edge 2 and 2.1 from edge 1, diameter 0.498039215686275"},
                         out.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
            Assert.Equal("Succeeded", form.Label1.Text)
            Assert.Equal(2, form.ProgressBar1.Value)
            AssertInputsBack(form, True)

            ' A plate without area fails; the failure is shown and RUN is open for another try.
            form.HoleOffset.Value = -1
            form.SheetOffset.Value = 0
            Dim box As String = Nothing
            ' While WaitFor pumps messages, this timer closes the first open form other than the
            ' test form and keeps its title. A non-null box therefore proves that the failure
            ' showed another window.
            Using closer As New Timer() With {.Interval = 100, .Enabled = True}
                AddHandler closer.Tick, Sub()
                                            For Each shown As Form In Application.OpenForms
                                                If shown IsNot form Then box = shown.Text : shown.Close() : Exit For
                                            Next
                                        End Sub
                form.Play1.PerformClick()
                WaitFor(Function() Not form.CancelRun.Enabled)
            End Using
            Assert.NotNull(box)
            Assert.Equal("Failed", form.Label1.Text)
            AssertInputsBack(form, True)
        End Using
    End Sub

    <Fact>
    Public Sub CancelStopsDrillingAndKeepsTheHolesMade()
        Dim image As New Bitmap(100, 100)
        Using g = Graphics.FromImage(image)
            g.Clear(Color.Black)
        End Using
        Using form As New Form1()
            Dim out = Prepare(form, image)
            form.Play1.PerformClick()
            ' Cancel is pressed only once progress has moved, so some drilling has already
            ' happened.
            WaitFor(Function() form.ProgressBar1.Value > 0)
            form.CancelRun.PerformClick()
            WaitFor(Function() Not form.CancelRun.Enabled)

            ' Splitting on the phrase yields one more piece than there are occurrences.
            Dim holes = out.ToString().Split({"Hole at"}, StringSplitOptions.None).Length - 1
            ' At least one full row of 100 holes and fewer than all 10,000 shows that drilling
            ' stopped partway and the holes already made stay.
            Assert.InRange(holes, 100, 100 * 100 - 1)
            Assert.NotEqual("Succeeded", form.Label1.Text)
            ' After a cancel, RUN is expected to stay disabled.
            AssertInputsBack(form, False)
        End Using
    End Sub

    <Fact>
    Public Sub CloseQuitsInventorOnlyWhenTheFormStartedIt()
        For Each started In {True, False}
            ' No Using here, because clicking Button2 closes and disposes the form itself.
            Dim form As New Form1()
            Field("_started").SetValue(form, started)
            Dim out = Prepare(form, New Bitmap(1, 1))
            form.Button2.PerformClick()

            Assert.True(form.IsDisposed)
            ' Quit is expected in the output exactly when _started was set to True.
            Assert.Equal(started, out.ToString().Contains("Quit"))
        Next
    End Sub

End Class
