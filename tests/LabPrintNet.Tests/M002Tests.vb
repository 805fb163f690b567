Imports LabPrintNet

''' <summary>
''' Checks M002_圖片處理 without a database: PhotoAdjustment fits a source box's photo into a frame box
''' through a view box, and FileSize reports a file's length in a chosen unit.
''' </summary>
Public Class M002Tests
    ''' <summary>
    ''' A photo wider than the frame is scaled by the smaller ratio, less six pixels, and centred.
    ''' </summary>
    <Fact>
    Public Sub PhotoAdjustment_FitsALargePhotoIntoTheFrame()
        Dim Dst As New PictureBox With {.Left = 10, .Top = 20, .Width = 200, .Height = 200}
        Dim Src As New PictureBox With {.Width = 400, .Height = 200, .Image = New Bitmap(400, 200)}
        Dim View As New PictureBox
        M002_圖片處理.PhotoAdjustment(Dst, Src, View, True)
        ' Worked from the expected values: the smaller of 200/400 and 200/200 is 0.5, so 400×0.5−6
        ' = 194 and 200×0.5−6 = 94; centring adds (200−194)/2 = 3 and (200−94)/2 = 53, plus 2 on
        ' each axis.
        Assert.Equal(New Size(194, 94), View.Size)
        Assert.Equal(New Point(10 + 3 + 2, 20 + 53 + 2), View.Location)
        Assert.Same(Src.Image, View.Image)
        Assert.False(Src.Visible)
    End Sub

    <Fact>
    Public Sub PhotoAdjustment_SmallPhotoTakesTheFrameAndNoPhotoHidesTheView()
        Dim Dst As New PictureBox With {.Left = 0, .Top = 0, .Width = 200, .Height = 150}
        Dim Src As New PictureBox With {.Width = 50, .Height = 40, .Image = New Bitmap(50, 40)}
        Dim View As New PictureBox
        M002_圖片處理.PhotoAdjustment(Dst, Src, View, True)
        Assert.Equal(Dst.Size, View.Size)
        Assert.True(View.Visible)

        M002_圖片處理.PhotoAdjustment(Dst, Src, View, False)
        Assert.False(View.Visible)
    End Sub

    <Fact>
    Public Sub FileSize_ConvertsByUnit()
        Dim Path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(Path, New Byte(1535) {})
        Assert.Equal(1536L, M002_圖片處理.FileSize(Path, "B"))
        ' 1536 bytes is 1.5 kB and is expected as 2, while about 0.0015 MB comes back as 0; the
        ' lowercase unit is accepted too.
        Assert.Equal(2L, M002_圖片處理.FileSize(Path, "kb"))
        Assert.Equal(0L, M002_圖片處理.FileSize(Path, "MB"))
        IO.File.Delete(Path)
    End Sub
End Class
