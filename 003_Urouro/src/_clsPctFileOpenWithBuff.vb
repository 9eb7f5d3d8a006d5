' Caches images in a 1-based slot array, so that a picture file or a named built-in image is
' decoded, cropped and shrunk once, and later requests for the same name get a clone of the stored
' copy. The constructor gives one slot, and aaStartSet resizes and clears the array.
' aa画像ファイルオープン_Ret_CopyImg looks the name up first. On a miss it loads, crops, scales and stores
' the image in the first free slot, then returns a clone and its height-to-width ratio.
' aaアプリ専用ファイルはすべて読込まれている checks a list of names against the slots.
Option Strict On
Option Explicit On

Friend Class 五clsPctFileOpenWithBuff

    ''' <summary>
    ''' A slot is free only while the name is empty, the image is Nothing and both sizes are 0.
    ''' FileBmpWD and FileBmpHT hold the size as loaded, before cropping and shrinking.
    ''' </summary>
    Private Structure PctFileBuff
        Public Fname As String
        Public ImgObj As Image
        Public FileBmpWD As Integer
        Public FileBmpHT As Integer
    End Structure

    Private mBUFF() As PctFileBuff
    Private mAryMax As Integer


    Sub New()

        ReDim mBUFF(0)

        gggint = CInt(aaStartSet(1))

    End Sub

    Friend Function aaStartSet(ByRef rAryMax As Integer) As Boolean

        If rAryMax > 2000 Or rAryMax < 1 Then
            ⅩMsgBox_OK_注意("五clsPctFileOpenWithBuff で使用できるファイル数は、" & vbCrLf & "１枚　～　２０００枚　までです。")
            Return False
        End If

        Dim i As Integer

        mAryMax = rAryMax

        ' ReDim without Preserve drops every existing slot, so cached images do not survive a
        ' resize. Element 0 is never used.
        ReDim mBUFF(mAryMax)

        For i = 1 To mAryMax
            mBUFF(i).ImgObj = Nothing
            gggint = CInt(zzAryItemClear(mBUFF(i)))
        Next

        Return True

    End Function

    Private Function zzAryItemClear(ByRef obj As PctFileBuff) As Boolean

        If obj.ImgObj IsNot Nothing Then obj.ImgObj.Dispose()
        obj.Fname = ""
        obj.FileBmpWD = 0
        obj.FileBmpHT = 0

        Return True

    End Function


    ''' <summary>
    ''' Returns True when each non-empty name from index 1 has a slot whose stored image is exactly
    ''' rNewImgWD by rNewImgHT. That is the shrunk size, not FileBmpWD/FileBmpHT. With no non-empty
    ''' names both counts are 0 and the result is True.
    ''' </summary>
    Friend Function aaアプリ専用ファイルはすべて読込まれている(ByRef rStrファイル群の名前() As String,
                                                           ByRef rNewImgWD As Integer,
                                                           ByRef rNewImgHT As Integer,
                                                           ByRef wファイル群の数 As Integer,
                                                           ByRef w読み込み済み数 As Integer
                                                           ) As Boolean

        wファイル群の数 = 0
        w読み込み済み数 = 0

        Dim i As Integer
        Dim j As Integer

        Dim Fname As String

        For i = 1 To UBound(rStrファイル群の名前)

            Fname = rStrファイル群の名前(i)

            If Fname = "" Then Continue For

            wファイル群の数 += 1

            For j = 1 To mAryMax

                With mBUFF(j)
                    If .Fname = Fname And .ImgObj IsNot Nothing Then
                        ' Only the first slot with this name is checked, so a size mismatch there
                        ' leaves the name uncounted even if a later slot matches.
                        If .ImgObj.Width <> rNewImgWD _
                        Or .ImgObj.Height <> rNewImgHT Then
                            Exit For
                        End If
                        w読み込み済み数 += 1
                        Exit For
                    End If
                End With

            Next

        Next

        Return wファイル群の数 = w読み込み済み数

    End Function

    ''' <summary>
    ''' Success returns ファイル and any failure returns an empty string. A non-empty r規定の内蔵画像 takes the
    ''' image from r規定のImg and becomes the cache key in place of ファイル.
    ''' </summary>
    Friend Function aa画像ファイルオープン_Ret_CopyImg(ByRef ファイル As String,
                                        ByRef wImg返す As Image,
                                        ByRef rBmpMaxWD As Integer,
                                        ByRef rBmpMaxHT As Integer,
                                        r規定の内蔵画像 As String,
                                        r規定のImg As Image,
                                           ByRef wPctCurBmp縦横比率 As Single
                                       ) As String

        If r規定の内蔵画像 <> "" Then
            If r規定のImg Is Nothing Then Return ""
        Else
            If ⅩファイルはPictureBoxで読み込める画像(ファイル) = False Then Return ""
        End If

        Dim i As Integer

        ' A slot counts as a hit only when its stored sizes are above zero; r規定の内蔵画像 when given,
        ' else ファイル, is compared with the stored name.
        For i = 1 To mAryMax

            With mBUFF(i)
                If .Fname = CStr(IIf(r規定の内蔵画像 <> "", r規定の内蔵画像, ファイル)) _
                And .ImgObj IsNot Nothing _
                And .FileBmpWD > 0 _
                And .FileBmpHT > 0 Then
                    ' A hit ignores the current rBmpMaxWD/rBmpMaxHT, so the image keeps the size
                    ' it was stored at.
                    wImg返す = CType(.ImgObj.Clone, Image)
                    wPctCurBmp縦横比率 = CSng(wImg返す.Height / wImg返す.Width)
                    Return ファイル
                End If
            End With

        Next

        Try

            Dim Img As Image = Nothing
            Dim strファイル As String = ""

            If r規定の内蔵画像 <> "" Then
                Img = CType(r規定のImg.Clone, Image)
                strファイル = r規定の内蔵画像
            Else
                Dim ImgY As Image = Nothing
                Try
                    ImgY = Image.FromFile(ファイル)

                Catch ex As Exception
                    qqqqq("ERROR --- Image.FromFile(ファイル)")
                End Try
                If ImgY IsNot Nothing Then
                    Img = CType(ImgY.Clone, Image)
                    ImgY.Dispose()
                End If
                strファイル = ファイル
            End If

            If Img Is Nothing Then Return ""


            '次の２行が全てコピーする場合には必要
            '---------------------------------------------------------------------------
            Dim oBakWd As Integer = Img.Width
            Dim oBakHt As Integer = Img.Height
            '---------------------------------------------------------------------------



            '■■■高さ幅調整
            With Img

                Dim newImg As Image = Nothing

                ' Caps the long side at twice the short side, keeping the centre. For 1000 by 300,
                ' wStX is 600 and wStY is 200, so a 600-wide band from x 200 is kept. For 200 by
                ' 500, wStH is 400 and wStV is 50. Within 2:1 neither offset is positive, so
                ' newImg stays Nothing and Img is used as loaded.
                Dim 拡大率 As Single = 2.0F
                Dim wStX As Integer = CInt(.Height * 拡大率)
                Dim wStY As Integer = (.Width - wStX) \ 2
                Dim wStH As Integer = CInt(.Width * 拡大率)
                Dim wStV As Integer = (.Height - wStH) \ 2

                If wStY > 0 Then
                    If ⅩImage_新規作成_再作成(newImg, wStX, .Height) Then
                        gggbol = ⅩImage_Image_Copy(newImg, Img, 0, 0, wStX, .Height, wStY, 0, wStX, .Height)
                    End If
                ElseIf wStV > 0 Then
                    If ⅩImage_新規作成_再作成(newImg, .Width, wStH) Then
                        gggbol = ⅩImage_Image_Copy(newImg, Img, 0, 0, .Width, wStH, 0, wStV, .Width, wStH)
                    End If
                End If
                If newImg IsNot Nothing Then
                    Img.Dispose()
                    Img = CType(newImg.Clone, Image)
                    newImg.Dispose()
                End If

            End With
            '----------------------------------------------------------------


            '■■■ 指定したイメージOBJ に空きが無いか検索し、イメージオブジェクトを作る ROOTIDX を返す
            Dim mImageObiPoint As Integer = 0 'イメージオブジェクトへのポインタ
            ' Slots are cleared only by aaStartSet. Once every slot holds a name, this path shows
            ' a message and returns an empty string.
            For i = 1 To mAryMax
                If mBUFF(i).Fname = "" _
                And mBUFF(i).ImgObj Is Nothing _
                And mBUFF(i).FileBmpWD = 0 _
                And mBUFF(i).FileBmpHT = 0 Then
                    mImageObiPoint = i
                    Exit For
                End If
            Next
            If mImageObiPoint = 0 Then
                MsgBox("五clsPctFileOpenWithBuff で使用できるファイル数は満杯です。")
                Return ""
            End If


            '■■読み込み幅・高さ決定
            Dim OK As Boolean = False
            Dim wImgWD As Integer = Img.Width
            Dim wImgHT As Integer = Img.Height

            '------------------------------------------------------------

            Dim w比率W As Single = CSng(wImgWD / rBmpMaxWD)
            Dim w比率H As Single = CSng(wImgHT / rBmpMaxHT)
            ' The larger ratio sets the shrink factor, so both limits hold and the aspect is kept.
            ' For example, 600 by 300 into 300 by 300 gives ratios 2 and 1, so the slot gets 300
            ' by 150. Smaller images are stored at their own size and never enlarged.
            Dim wPctImgScroll As Single = CType(IIf(w比率W > w比率H, w比率W, w比率H), Single)

            With mBUFF(mImageObiPoint)
                If wPctImgScroll > 1.0! Then
                    Dim U As Integer = CInt(wImgWD / wPctImgScroll)
                    Dim D As Integer = CInt(wImgHT / wPctImgScroll)
                    If ⅩImage_新規作成_再作成(.ImgObj, U, D) Then
                        OK = ⅩImage全域StrechCopy(.ImgObj, Img)
                    End If
                Else
                    If ⅩImage_新規作成_再作成(.ImgObj, wImgWD, wImgHT) Then
                        OK = ⅩImage全域StrechCopy(.ImgObj, Img)
                    End If
                End If
                Img.Dispose()
                ' Name and sizes are written only after a successful copy, so a failed load leaves
                ' the slot free.
                If OK = False Then
                    If .ImgObj IsNot Nothing Then .ImgObj.Dispose()
                    .ImgObj = Nothing
                    Return ""
                End If

                .Fname = strファイル
                .FileBmpWD = oBakWd
                .FileBmpHT = oBakHt

                wImg返す = CType(.ImgObj.Clone, Image)

                wPctCurBmp縦横比率 = CSng(wImg返す.Height / wImg返す.Width)

            End With

            If OK Then Return ファイル


        Catch

        End Try

        Return ""

    End Function

End Class
