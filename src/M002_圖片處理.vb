''' <summary>
''' Fits a photo into a frame and reports file sizes. PhotoAdjustment shows picSrc2's image in
''' imgView2, centred over picDst2, and then hides picSrc2. If the source is smaller than the frame
''' in both directions, the view takes the frame's size. Otherwise the photo is scaled by a single
''' ratio that keeps its proportions. FileSize reads a file's byte length and converts it to the
''' requested unit.
''' </summary>
Module M002_圖片處理

    Public Sub PhotoAdjustment(ByVal picDst2 As PictureBox, ByVal picSrc2 As PictureBox, ByVal imgView2 As PictureBox, ByVal mblnPhotoExist As Boolean)

        '--- 若底圖無法取得圖形時，直接離開
        If mblnPhotoExist Then
            imgView2.Image = picSrc2.Image
            imgView2.Visible = False
        Else
            imgView2.Visible = False
            Exit Sub
        End If

        '--- 若照片小於底圖大小，將圖片置於底圖置中
        With imgView2
            If picSrc2.Width < picDst2.Width And picSrc2.Height < picDst2.Height Then
                .Height = picDst2.Height
                .Width = picDst2.Width
                .Left = picDst2.Left + ((picDst2.Width - imgView2.Width) / 2) + 2
                .Top = picDst2.Top + ((picDst2.Height - imgView2.Height) / 2) + 2
                .Visible = True
                .Image = picSrc2.Image
                picSrc2.Visible = False
                Exit Sub
            End If
        End With

        ' The smaller ratio makes the whole photo fit: a 600x300 source in a 300x200 frame gives
        ' 0.5 and 0.667, so 0.5. That yields a 300x150 photo and a 294x144 view after the 6-unit
        ' trim, placed 5 right of and 30 below the frame's corner.
        Dim lnRate, Rate1, Rate2 As Double
        Dim lnWidth, lnHeight As Long

        '--- 計算欲顯示的長寬比例
        Rate1 = picDst2.Width / picSrc2.Width
        Rate2 = picDst2.Height / picSrc2.Height
        If Rate1 < Rate2 Then
            lnRate = Rate1
        Else
            lnRate = Rate2
        End If

        '--- 計算轉換後照片實際寬高
        lnWidth = picSrc2.Width * lnRate
        lnHeight = picSrc2.Height * lnRate

        '--- 設定顯示用照片的大小，排除邊線
        With imgView2
            ' The size must be set before Left and Top because the centring reads imgView2's new
            ' width and height.
            .Height = lnHeight - 6
            .Width = lnWidth - 6

            '--- 設定顯示位置於底圖置中
            .Left = picDst2.Left + ((picDst2.Width - imgView2.Width) / 2) + 2
            .Top = picDst2.Top + ((picDst2.Height - imgView2.Height) / 2) + 2
            .Visible = True
            .Image = picSrc2.Image
            picSrc2.Visible = False
        End With

    End Sub

    '回傳檔案大小,傳入檔案路徑與單位
    Function FileSize(ByVal Path As String, ByVal Units As String) As Long
        Try
            Dim L As Long
            L = FileLen(Path)
            If L < 0 Then
                MsgBox("檔案大小太大，溢位。請勿超過2GB。", MsgBoxStyle.Critical, _
                "FileSize函數溢位")
            End If

            Select Case UCase(Units)
                Case "K", "KB"
                    ' The Double quotient is rounded into the Long result, so 1536 bytes in KB
                    ' returns 2. Units are matched case-insensitively, and any unit not listed
                    ' returns plain bytes.
                    FileSize = L / 1024
                Case "M", "MB"
                    FileSize = L / 1024 ^ 2
                Case "G", "GB"
                    FileSize = L / 1024 ^ 3
                Case Else
                    FileSize = L
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failing FileLen, for example on a missing file, shows its message and returns -1.
            FileSize = -1
        End Try
    End Function


End Module
