Imports System.Runtime.InteropServices
Imports Inventor
Namespace BoreImage
Public Class Form1
    Private _invApp As Inventor.Application
    Private _started As Boolean = False
    Private _cancel As Boolean = False
    Dim bmp As Bitmap
    Dim imgWidth, imgHeight As Integer
    Dim stopclick As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' DoWork reads HoleOffset, SheetOffset and Thickness from the worker thread, which this
        ' setting leaves unchecked. Its writes to Label1 and ProgressBar1 go through Invoke, because
        ' made straight from the worker thread they crash the form under Mono.
        CheckForIllegalCrossThreadCalls = False
        Label1.Text = "Select image and RUN to create a bore-plate"

        ' Attempt to connect to a running instance of Inventor
        Try
            _invApp = Marshal.GetActiveObject("Inventor.Application")

        Catch
            ' If Inventor is not already running start a session of Inventor
            Try
                _invApp = CreateObject("Inventor.Application")
                _invApp.Visible = True
                ' Only a session this form launched is quit on close. An Inventor session the user
                ' already had open is left running.
                _started = True
            Catch ex As Exception
                MsgBox(ex.ToString)
                MsgBox("Unable to get or start Inventor")
            End Try
        End Try
    End Sub

    Public Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If _started = True Then
            _invApp.Quit()
        End If
        'Clean up
        _invApp = Nothing
    End Sub

    ''' <summary>
    ''' Returns 0 for pure white and 1 for pure black, and is used directly as the hole diameter.
    ''' For example, RGB (128,128,128) gives 381 / 765 ≈ 0.498.
    ''' </summary>
    Private Function GetColorCode(ByVal color As Color) As Double
        ' Compute size code based on -minus- pixel darkness.
        Return ((255 - color.R) + (255 - color.G) + (255 - color.B)) / 765
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        _cancel = True
        stopclick = True
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If _invApp Is Nothing Then
            MsgBox("Unable to get or start Inventor")
            Exit Sub
        End If

        ' ActiveDocument cannot be queried meaningfully when no document is open.
        If _invApp.Documents.Count = 0 Then
            MsgBox("Need to open a Part document")
            Exit Sub
        End If

        ' Check that the active document is a part document and abort the method otherwise.
        If _invApp.ActiveDocument.DocumentType <> DocumentTypeEnum.kPartDocumentObject Then
            MsgBox("Need to have a Part document active")
            Exit Sub
        End If

        Dim imgPath As String
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.InitialDirectory = "c:\"
        openFileDialog1.Filter = "Image file to bore (*.bmp)|*.bmp|Image file to bore (*.gif)|*.gif|Image file to bore (*.png)|*.png|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            imgPath = openFileDialog1.FileName()

            Dim imgLoad As Image
            Try
                imgLoad = Image.FromFile(imgPath)
                bmp = New Bitmap(imgLoad)
            Catch ex As Exception
                MsgBox(ex.ToString)
                Exit Sub
            End Try
            imgWidth = imgLoad.Width
            imgHeight = imgLoad.Height
            imgLoad.Dispose()
            PictureBox1.Image = bmp
            ImageSize.Text = "[" & imgWidth & "x" & imgHeight & "] pixels"
            Label1.Text = "Selected" & vbCrLf & imgPath & vbCrLf & imgWidth & "x" & imgHeight
            ' Each pixel is its own hole feature, so 100x100 already means up to 10,000 features.
            If imgWidth > 100 Or imgHeight > 100 Then
                Dim response = MsgBox("Generating holes for this picture may take a long time. Proceed?", MsgBoxStyle.OkCancel, "Large image")
                If response = MsgBoxResult.Cancel Then Exit Sub
            End If
            Play1.Enabled = True
            stopclick = False
        End If

    End Sub


    Private Sub Play1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Play1.Click
        CancelRun.Enabled = True
        Play1.Enabled = False
        Button1.Enabled = False
        'Disable controls while doing background work
        HoleOffset.Enabled = False
        SheetOffset.Enabled = False
        Thickness.Enabled = False

        ' CancelRun leaves stopclick True, so the worker only restarts after a new image is selected,
        ' because that clears it.
        If stopclick = False Then
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub

    Private Sub CancelRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelRun.Click
        ' The loop checks this after each pixel, so drilling stops after the current hole and
        ' keeps the holes already made.
        stopclick = True
    End Sub



    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        'BackgroundWorker1 Do work
        stopclick = False

        ' Set a reference to the part document.  This assumes a part document is active.
        Dim partDoc As PartDocument = _invApp.ActiveDocument

        Dim compDef As PartComponentDefinition = partDoc.ComponentDefinition

        ' Create a rectangular sketch.
        Dim sketch As PlanarSketch = compDef.Sketches.Add(compDef.WorkPlanes.Item(3), False)

        Dim tg As TransientGeometry = _invApp.TransientGeometry
        ' The plate spans (-SheetOffset, -SheetOffset) to (width * pitch + SheetOffset, height *
        ' pitch + SheetOffset). For 10 pixels, HoleOffset 0.1 and SheetOffset 0.5, that is -0.5 to
        ' 11.5. This must match the hole formula below, or the holes leave the plate.
        sketch.SketchLines.AddAsTwoPointRectangle(tg.CreatePoint2d(-SheetOffset.Value, -SheetOffset.Value), tg.CreatePoint2d(imgWidth * (1 + HoleOffset.Value) + SheetOffset.Value, imgHeight * (1 + HoleOffset.Value) + SheetOffset.Value))
        Dim Profile As Profile = sketch.Profiles.AddForSolid(True)

        ' Extrude the profile to the sheet thickness.
        Dim extDef As ExtrudeDefinition
        extDef = compDef.Features.ExtrudeFeatures.CreateExtrudeDefinition(Profile, PartFeatureOperationEnum.kNewBodyOperation)
        extDef.SetDistanceExtent(Thickness.Value, PartFeatureExtentDirectionEnum.kPositiveExtentDirection)
        Dim extFeature As ExtrudeFeature = compDef.Features.ExtrudeFeatures.Add(extDef)

        _invApp.ActiveView.Fit(True)

        ' Get the only face of the extrusion that can be sketched on.
        Dim face As Face = extFeature.StartFaces.Item(1)
        ' edge1 takes the column distance and edge2 the row distance.
        Dim edge1 As Edge = face.Edges.Item(2)
        Dim edge2 As Edge = face.Edges.Item(1)

        ' Create the start point of the hole using model coordinates.
        Dim startPoint As Point
        startPoint = sketch.SketchToModelSpace(tg.CreatePoint2d(5, 5))
        Invoke(New MethodInvoker(Sub()
                                     ProgressBar1.Minimum = 0
                                     ' Progress counts rows and steps once per finished row.
                                     ProgressBar1.Maximum = imgHeight
                                     ProgressBar1.Value = 0
                                     ProgressBar1.Step = 1
                                 End Sub))

        For jpxl As Integer = 0 To imgHeight - 1
            For ipxl As Integer = 0 To imgWidth - 1
                'Detect if shift key is down
                If My.Computer.Keyboard.ShiftKeyDown Then
                    ' This is checked for every pixel, so holding or releasing Shift switches
                    ' display suppression during the run.
                    _invApp.ScreenUpdating = False
                    _invApp.UserInterfaceManager.UserInteractionDisabled = True
                Else
                    _invApp.ScreenUpdating = True
                    _invApp.UserInterfaceManager.UserInteractionDisabled = False
                End If

                'calculate hole size
                Dim pxlcolor As Color = bmp.GetPixel(ipxl, imgHeight - 1 - jpxl) 'Bitmap is y-reversed. Start at bottom of hole.
                Dim sizecode As Double = GetColorCode(pxlcolor)
                ' set form text
                Invoke(New MethodInvoker(Sub() Label1.Text = "Pixel " & ipxl & ":" & jpxl & " = " & pxlcolor.R & " * " & pxlcolor.ToString & vbCrLf & "Size: " & sizecode.ToString("0.#00") & vbCrLf & "(press Shift for faster display-suppressed holes)"))
                ' Pure white pixels get no hole.
                If sizecode > 0 Then
                    Dim holeDef As LinearHolePlacementDefinition
                    ' Hole centres sit on a pitch of 1 + HoleOffset, shifted by SheetOffset + 0.5
                    ' from the reference edges. With HoleOffset 0.1 and SheetOffset 0.5, pixel
                    ' column 3 is placed at 3 * 1.1 + 1.0 = 4.3. The largest hole has diameter 1,
                    ' which leaves 0.1 of wall between two black pixels.
                    holeDef = compDef.Features.HoleFeatures.CreateLinearPlacementDefinition(face, edge1, ipxl * (1 + HoleOffset.Value) + SheetOffset.Value + 0.5, edge2, jpxl * (1 + HoleOffset.Value) + SheetOffset.Value + 0.5, startPoint)
                    ' Create the hole using default termination.
                    compDef.Features.HoleFeatures.AddDrilledByThroughAllExtent(holeDef, sizecode * 1, PartFeatureExtentDirectionEnum.kPositiveExtentDirection)
                End If
                'Exit quickly if STOP BUTTON is pushed
                If stopclick Then Exit Sub
            Next
            Invoke(New MethodInvoker(AddressOf ProgressBar1.PerformStep))
        Next
        'Update
        _invApp.ScreenUpdating = True
        _invApp.UserInterfaceManager.UserInteractionDisabled = False
        _invApp.ActiveView.Update()
        Invoke(New MethodInvoker(Sub() Label1.Text = "Succeeded"))
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        CancelRun.Enabled = False
        ' Give back what Play1_Click disabled. After Cancel, RUN waits for a new image.
        Play1.Enabled = Not stopclick
        Button1.Enabled = True
        HoleOffset.Enabled = True
        SheetOffset.Enabled = True
        Thickness.Enabled = True
        If e.Error IsNot Nothing Then
            Label1.Text = "Failed"
            MsgBox(e.Error.ToString)
        End If

        ' DoWork returns early on Cancel, which skips its own restore, so display and input are
        ' re-enabled here.
        _invApp.ScreenUpdating = True
        _invApp.UserInterfaceManager.UserInteractionDisabled = False
        _invApp.ActiveView.Update()

    End Sub
End Class
End Namespace
