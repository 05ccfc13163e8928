Option Explicit On

Imports QUASAVIO.Objects.SharedElements

Namespace UserControls
Partial Public Class HTFRVUMeterSkinnable

    ''' <summary>
    ''' The shared settings. Inside this class the bare name MySettings would otherwise mean the
    ''' namespace QUASAVIO.Objects.MySettings.
    ''' </summary>
    Private ReadOnly Property MySettings() As Global.QUASAVIO.Objects.MySettings.SavedSettings
        Get
            Return SharedElements.Objects.MySettings
        End Get
    End Property

#Region " Layout and Drawing "

    ''' <summary>
    ''' Lays out the meter on the first paint after SubmitSkin, then draws it: the left channel
    ''' column, the decibel labels in the centre column and the right channel column, one row per
    ''' level with the loudest at the top. A row is lit when the channel's value is at or above the
    ''' row's level. The peak-hold marks are drawn at their current heights.
    ''' </summary>
    Private Sub HTFRVUMeter_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Try
            If Not Me.m_bIsVUMeterInitialised OrElse Me.m_oDecibelLevels Is Nothing Then Exit Sub

            If Me.m_oCentreColumnRect = Nothing Then LayoutVUMeter(e.Graphics)

            Dim oGraphics As Graphics = e.Graphics
            Using oBrush As New SolidBrush(Me.ForeColor), oClipBrush As New SolidBrush(Color.Red), _
                  oFormat As New StringFormat
                oFormat.Alignment = StringAlignment.Center
                oFormat.LineAlignment = StringAlignment.Center

                For Each oLevel As HTFRVUDecibelItem In Me.m_oDecibelLevels
                    With oLevel
                        .LevelIsActiveLeft = CType(IIf(Me.m_iDecibelsLeft >= .Level, HTFRVUDecibelItem.eLevelIsActive.Active, HTFRVUDecibelItem.eLevelIsActive.Off), HTFRVUDecibelItem.eLevelIsActive)
                        .LevelIsActiveRight = CType(IIf(Me.m_iDecibelsRight >= .Level, HTFRVUDecibelItem.eLevelIsActive.Active, HTFRVUDecibelItem.eLevelIsActive.Off), HTFRVUDecibelItem.eLevelIsActive)

                        oGraphics.DrawImage(CType(IIf(.LevelIsActiveLeft = HTFRVUDecibelItem.eLevelIsActive.Active, .ImgActive, .ImgOff), Image), .DecibelLevelRectL)
                        oGraphics.DrawImage(CType(IIf(.LevelIsActiveRight = HTFRVUDecibelItem.eLevelIsActive.Active, .ImgActive, .ImgOff), Image), .DecibelLevelRectR)

                        ' The clip level's title is drawn in red.
                        oGraphics.DrawString(.Title, Me.Font, CType(IIf(.IsClipLevel, oClipBrush, oBrush), Brush), .RectDest, oFormat)
                    End With
                Next
            End Using

            DrawPeakMark(oGraphics, Me.m_iMaxDb_LeftY, True)
            DrawPeakMark(oGraphics, Me.m_iMaxDb_RightY, False)

            Me.VUMeterIsPainted()

        Catch ex As Exception
            Methods.RaiseQuickError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rows are VUMeterImageHeight high (the on image's height when that is 0) and
    ''' VUMeterHeightBetweenLevels apart, starting VUMeterImagePadding from the top and left. The
    ''' centre column is as wide as the widest title, with VUMeterCentreColPadding before it and
    ''' VUMeterRightColPadding before the right column. Each row takes its slice of the on and off
    ''' images at the same height as on screen; an image too short for a row is used whole.
    ''' </summary>
    Private Sub LayoutVUMeter(ByVal oGraphics As Graphics)
        Dim oSkin As Skinning.SkinInfo = Me.m_oCurrentSkin
        Dim iImgWidth As Integer = Me.m_oVUMeterImage.Width
        Dim iImgHeight As Integer = CInt(IIf(oSkin.VUMeterImageHeight > 0, oSkin.VUMeterImageHeight, Me.m_oVUMeterImage.Height))
        Dim iRowStep As Integer = iImgHeight + oSkin.VUMeterHeightBetweenLevels
        Dim iPadding As Integer = oSkin.VUMeterImagePadding

        If Me.m_iDecibelLabelsWidth = -1 Then
            Dim dblWidest As Double = 0
            For Each oLevel As HTFRVUDecibelItem In Me.m_oDecibelLevels
                dblWidest = Math.Max(dblWidest, oGraphics.MeasureString(oLevel.Title, Me.Font).Width)
            Next
            Me.m_iDecibelLabelsWidth = CInt(Math.Ceiling(dblWidest))
        End If

        Dim iHeight As Integer = iPadding * 2 + Me.m_oDecibelLevels.Count * iRowStep - oSkin.VUMeterHeightBetweenLevels
        Me.m_oLeftColumnRect = New Rectangle(iPadding, 0, iImgWidth, iHeight)
        Me.m_oCentreColumnRect = New Rectangle(Me.m_oLeftColumnRect.Right + oSkin.VUMeterCentreColPadding, 0, Me.m_iDecibelLabelsWidth, iHeight)
        Me.m_oRightColumnRect = New Rectangle(Me.m_oCentreColumnRect.Right + oSkin.VUMeterRightColPadding, 0, iImgWidth, iHeight)

        For Index As Integer = 0 To Me.m_oDecibelLevels.Count - 1
            Dim iTop As Integer = iPadding + Index * iRowStep
            With Me.m_oDecibelLevels(Index)
                .DecibelLevelRectL = New Rectangle(Me.m_oLeftColumnRect.X, iTop, iImgWidth, iImgHeight)
                .DecibelLevelRectR = New Rectangle(Me.m_oRightColumnRect.X, iTop, iImgWidth, iImgHeight)
                .RectDest = New Rectangle(Me.m_oCentreColumnRect.X, iTop, Me.m_oCentreColumnRect.Width, iImgHeight)
                .ImgActive = GetLevelImage(Me.m_oVUMeterImage, Index * iRowStep, iImgHeight)
                .ImgOff = GetLevelImage(Me.m_oVUMeterImageOff, Index * iRowStep, iImgHeight)
                .LevelIsActiveLeft = HTFRVUDecibelItem.eLevelIsActive.UnDrawn
                .LevelIsActiveRight = HTFRVUDecibelItem.eLevelIsActive.UnDrawn
            End With
        Next
    End Sub

    Private Shared Function GetLevelImage(ByVal oImage As Bitmap, ByVal iTop As Integer, ByVal iHeight As Integer) As Image
        If iTop + iHeight > oImage.Height Then Return oImage
        Return oImage.Clone(New Rectangle(0, iTop, oImage.Width, iHeight), oImage.PixelFormat)
    End Function

    ''' <summary>
    ''' Draws the lit image of the row at or above Y at height Y, while Y is inside the meter.
    ''' -1 means no peak yet.
    ''' </summary>
    Private Sub DrawPeakMark(ByVal oGraphics As Graphics, ByVal iY As Integer, ByVal bLeft As Boolean)
        If iY < 0 Then Exit Sub
        Dim oMark As HTFRVUDecibelItem = Nothing
        For Each oLevel As HTFRVUDecibelItem In Me.m_oDecibelLevels
            If oLevel.DecibelLevelRectL.Y <= iY Then oMark = oLevel
        Next
        If oMark Is Nothing OrElse iY + oMark.DecibelLevelRectL.Height > Me.m_oCentreColumnRect.Height Then Exit Sub
        Dim iX As Integer = CInt(IIf(bLeft, oMark.DecibelLevelRectL.X, oMark.DecibelLevelRectR.X))
        oGraphics.DrawImage(oMark.ImgActive, New Rectangle(iX, iY, oMark.DecibelLevelRectL.Width, oMark.DecibelLevelRectL.Height))
    End Sub

#End Region

End Class
End Namespace
