''' <summary>
''' The jobs of frmMain, each run as its user runs it (see UserSession). The samples' board starts
''' with offset 0, exposure 20 ms and threshold 128, so a frame's pixel (x, y) is
''' (x + y + 4 x frame number + 64 x channel) Mod 256 until a setting changes it.
''' </summary>
Public Class FrmMainTests
    ''' <summary>
    ''' The display paints the grey frame through a palette whose entries have equal red, green and
    ''' blue, so the red channel of a snapshot pixel is the frame's level. At magnification 1,
    ''' column x of row 0 in the snapshot is the frame's pixel (x, 0).
    ''' </summary>
    Private Shared Function Level(ByVal bmpShown As Bitmap, ByVal intX As Integer) As Integer
        Return bmpShown.GetPixel(intX, 0).R
    End Function

    <Fact>
    Public Sub Start_AcceptingTheLicence_OpensTheChosenFileAndShowsTheFirstFrame()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            Assert.True(i_usrSession.Find(Of Button)("btnGrab").Enabled)
            Assert.True(i_usrSession.Find(Of Button)("btnFreerun").Enabled)
            Assert.Equal("0", i_usrSession.Find(Of TextBox)("txtOffset").Text)
            Assert.Equal("20", i_usrSession.Find(Of TextBox)("txtExposure").Text)
            Assert.Equal("128", i_usrSession.Find(Of TextBox)("txtBinLevel").Text)
            ' Opening grabs frame 1, so pixel (0, 0) is (0 + 0 + 4 x 1) Mod 256 = 4. The exposure
            ' of 20000 microseconds leaves it unchanged, because the board multiplies by the
            ' exposure and divides by 20000.
            Assert.Equal(4, Level(i_usrSession.Shown(), 0))
            Assert.Empty(i_usrSession.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Nothing cancels the configuration dialog, and an empty path is typed and accepted; neither
    ''' shows a message. A named file that does not exist makes OpenDevice fail and shows exactly
    ''' one message.
    ''' </summary>
    <Theory>
    <InlineData(Nothing, Nothing)>
    <InlineData("", Nothing)>
    <InlineData("missing.cfg", "ビデオ設定ファイルが見つかりません。")>
    Public Sub Start_CancelEmptyPathOrMissingFile_OpensNothing(ByVal strConfFile As String, ByVal strMessage As String)
        Using i_usrSession As New UserSession(strConfFile)
            Assert.False(i_usrSession.Find(Of Button)("btnGrab").Enabled)
            Assert.False(i_usrSession.Find(Of Button)("btnFreerun").Enabled)
            Assert.Equal(If(strMessage Is Nothing, {}, {strMessage}), i_usrSession.Messages)
        End Using
    End Sub

    <Theory>
    <InlineData("type1.cfg", True, False, False, 4, 2, -128)>
    <InlineData("type4.cfg", False, True, False, 2, 3, -128)>
    <InlineData("type2.cfg", True, True, True, 4, 3, -128)>
    <InlineData("type6.cfg", True, True, True, 4, 3, -512)>
    <InlineData("type7.cfg", True, True, True, 2, 3, -512)>
    Public Sub Open_CaptureType_EnablesWhatTheBoardCanDo(ByVal strConfFile As String, ByVal blnOffset As Boolean, ByVal blnExposure As Boolean, ByVal blnBinarize As Boolean, ByVal intChannels As Integer, ByVal intTriggers As Integer, ByVal intOffsetMin As Integer)
        Using i_usrSession As New UserSession(UserSession.Sample(strConfFile))
            Assert.Equal(blnOffset, i_usrSession.Find(Of TrackBar)("trcOffSet").Enabled)
            Assert.Equal(blnExposure, i_usrSession.Find(Of TrackBar)("trcExposure").Enabled)
            Assert.Equal(blnBinarize, i_usrSession.Find(Of ComboBox)("cmbImageType").Enabled)
            Assert.Equal(blnBinarize, i_usrSession.Find(Of TrackBar)("trcBinLevel").Enabled)
            Assert.Equal(intChannels, i_usrSession.Find(Of ComboBox)("cmbChannel").Items.Count)
            Assert.Equal(intTriggers, i_usrSession.Find(Of ComboBox)("cmbTrigger").Items.Count)
            ' The board accepts offsets from -512 for the line scan types 6 and 7 and from -128
            ' otherwise, so the slider's minimum and its label follow the capture type.
            Assert.Equal(intOffsetMin, i_usrSession.Find(Of TrackBar)("trcOffSet").Minimum)
            Assert.Equal(intOffsetMin.ToString(), i_usrSession.Find(Of Label)("lbVideoOffsetMin").Text)
            ' Types 6 and 7 take binarize modes 0 and 1 only, and the others take 0 to 3, which
            ' the image type list's 2 or 4 entries mirror.
            Assert.Equal(If(intOffsetMin = -512, 2, 4), i_usrSession.Find(Of ComboBox)("cmbImageType").Items.Count)
            Assert.Empty(i_usrSession.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Reselect_DuringFreerun_StopsFreerunAndReopensTheBoard()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            i_usrSession.Click("btnFreerun")
            UserSession.Pump(300)
            ' OpenDevice fails with 6021 while a board is still open, so the empty message list
            ' also shows that the old board was closed before type6.cfg was opened.
            i_usrSession.Click("btnResetVideoConfFile", UserSession.PickFile(UserSession.Sample("type6.cfg")))
            Assert.Equal("Freerun", i_usrSession.Find(Of Button)("btnFreerun").Text)
            Assert.True(i_usrSession.Find(Of Button)("btnGrab").Enabled)
            Assert.Equal(2, i_usrSession.Find(Of ComboBox)("cmbImageType").Items.Count)
            ' OpenDevice resets the frame count and the channel, so the new board's first frame
            ' shows 4 again, however many frames the freerun grabbed. The same 4 after another 300
            ' ms shows that the freerun did not resume.
            Assert.Equal(4, Level(i_usrSession.Shown(), 0))
            UserSession.Pump(300)
            Assert.Equal(4, Level(i_usrSession.Shown(), 0))
            Assert.Empty(i_usrSession.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Grab_ShowsTheNextFrameAndItsTime()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            i_usrSession.Click("btnGrab")
            Assert.Matches("^\d+\.\d\dms$", i_usrSession.Find(Of TextBox)("txtGrabTime").Text)
            ' A grab after the opening frame gives frame 2, which is 4 x 2 = 8 at pixel (0, 0).
            Assert.Equal(8, Level(i_usrSession.Shown(), 0))
        End Using
    End Sub

    <Fact>
    Public Sub Freerun_GrabsUntilStop()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            i_usrSession.Click("btnFreerun")
            Assert.Equal("Stop", i_usrSession.Find(Of Button)("btnFreerun").Text)
            Assert.False(i_usrSession.Find(Of Button)("btnGrab").Enabled)
            UserSession.Pump(600)
            i_usrSession.Click("btnFreerun")
            Dim i_intLevel As Integer = Level(i_usrSession.Shown(), 0)
            ' Frame n shows 4n Mod 256 at pixel (0, 0). A level of 16 to 255 therefore means the
            ' freerun reached at least frame 4 and stayed below frame 64, where the level wraps to
            ' 0.
            Assert.InRange(i_intLevel, 16, 255)
            Assert.True(i_usrSession.Find(Of Button)("btnGrab").Enabled)
            UserSession.Pump(300)
            ' An unchanged level after 300 ms more shows that no grab ran after Stop.
            Assert.Equal(i_intLevel, Level(i_usrSession.Shown(), 0))
        End Using
    End Sub

    <Theory>
    <InlineData("type2.cfg", 8 + 64)>
    <InlineData("type4.cfg", 8)>
    Public Sub Channel_ReachesTheBoardExceptForTypes4And8(ByVal strConfFile As String, ByVal intLevel As Integer)
        Using i_usrSession As New UserSession(UserSession.Sample(strConfFile))
            ' On type 2, channel 1 adds 64 x 1 to frame 2's 8, giving 72. Types 4 and 8 have one
            ' video port per capture, and type 4 shows 8, so channel 1 did not reach the board.
            i_usrSession.Choose("cmbChannel", 1)
            i_usrSession.Click("btnGrab")
            Assert.Equal(intLevel, Level(i_usrSession.Shown(), 0))
        End Using
    End Sub

    <Fact>
    Public Sub Trigger_Ext_TimesOutOnGrabAndEndsFreerun()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            ' Index 2 is the external trigger. With it the board waits 200 ms and then fails with
            ' timeout code 6041, since no trigger ever comes.
            i_usrSession.Choose("cmbTrigger", 2)
            i_usrSession.Click("btnGrab")
            ' A grab that fails shows 0.00 ms rather than the time spent waiting.
            Assert.Equal("0.00ms", i_usrSession.Find(Of TextBox)("txtGrabTime").Text)
            i_usrSession.Click("btnFreerun")
            UserSession.Pump(600)
            ' Exactly two messages, one for the grab and one for the freerun, show that the
            ' freerun stops at its first failure instead of grabbing again within the 600 ms.
            Assert.Equal({"取込エラー発生 タイムアウトが発生しました。", "取込エラー発生 タイムアウトが発生しました。"}, i_usrSession.Messages)
            Assert.Equal("Freerun", i_usrSession.Find(Of Button)("btnFreerun").Text)
            Assert.True(i_usrSession.Find(Of Button)("btnGrab").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BinarizeMode_AndThreshold_BinarizeTheNextFrame()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            i_usrSession.Choose("cmbImageType", 1)
            i_usrSession.Slide("trcBinLevel", 10)
            Assert.Equal("10", i_usrSession.Find(Of TextBox)("txtBinLevel").Text)
            i_usrSession.Click("btnGrab")
            Dim i_bmpShown As Bitmap = i_usrSession.Shown()
            ' Mode 1 with threshold 10 on frame 2: pixels 0 to 3 of row 0 are 8, 9, 10 and 11, so
            ' 8 and 9 fall to 0 while 10 and 11 rise to 255.
            Assert.Equal({0, 0, 255, 255}, {0, 1, 2, 3}.Select(Function(x) Level(i_bmpShown, x)))
            i_usrSession.Slide("trcBinLevel", 14)
            i_usrSession.Choose("cmbImageType", 3)
            i_usrSession.Click("btnGrab")
            i_bmpShown = i_usrSession.Shown()
            ' Mode 3 with threshold 14 on frame 3: of the levels 12, 13, 14 and 15, the ones below
            ' 14 stay as they are and 14 and 15 are raised to 255.
            Assert.Equal({12, 13, 255, 255}, {0, 1, 2, 3}.Select(Function(x) Level(i_bmpShown, x)))
        End Using
    End Sub

    <Fact>
    Public Sub Offset_Slider_RaisesTheNextFrame()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            i_usrSession.Slide("trcOffSet", 100)
            Assert.Equal("100", i_usrSession.Find(Of TextBox)("txtOffset").Text)
            i_usrSession.Click("btnGrab")
            ' Frame 2's 8 plus the offset of 100 gives 108, which is inside the 0 to 255 clamp.
            Assert.Equal(8 + 100, Level(i_usrSession.Shown(), 0))
        End Using
    End Sub

    <Fact>
    Public Sub Exposure_Slider_ScalesTheNextFrame()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            i_usrSession.Slide("trcExposure", 40)
            Assert.Equal("40", i_usrSession.Find(Of TextBox)("txtExposure").Text)
            i_usrSession.Click("btnGrab")
            ' 40 ms is 40000 microseconds, so the board doubles each level. Pixel (10, 0) of frame
            ' 2 is 10 + 8 = 18, shown as 36, still below the 255 clamp.
            Assert.Equal((10 + 8) * 2, Level(i_usrSession.Shown(), 10))
        End Using
    End Sub

    <Fact>
    Public Sub Save_WritesTheFrameAsABitmap_OrShowsTheErrCode()
        Dim i_strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim i_strMissing As String = IO.Path.Combine(i_strFolder, "missing", "frame.bmp")
        IO.Directory.CreateDirectory(i_strFolder)
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            i_usrSession.Click("btnGrab")
            ' The file dialog accepts a path in a folder that does not exist. Saving there fails,
            ' the file access control records 7001, and the message carries that code.
            i_usrSession.Click("btnSaveImage", UserSession.TypeFileName(i_strMissing))
            Assert.Equal({"保存に失敗しました。(ErrCode=7001)"}, i_usrSession.Messages)
            Assert.False(IO.File.Exists(i_strMissing))

            i_usrSession.Click("btnSaveImage", UserSession.TypeFileName(IO.Path.Combine(i_strFolder, "frame.bmp")))
            Using i_bmpSaved As New Bitmap(IO.Path.Combine(i_strFolder, "frame.bmp"))
                ' The type2 sample's frame is 640 x 480. Frame 2 puts 8 at (0, 0) and 0 + 1 + 8 =
                ' 9 at (0, 1), both written as grey.
                Assert.Equal(New Size(640, 480), i_bmpSaved.Size)
                Assert.Equal(Color.FromArgb(8, 8, 8).ToArgb(), i_bmpSaved.GetPixel(0, 0).ToArgb())
                Assert.Equal(Color.FromArgb(9, 9, 9).ToArgb(), i_bmpSaved.GetPixel(0, 1).ToArgb())
            End Using
        End Using
        IO.Directory.Delete(i_strFolder, True)
    End Sub

    <Fact>
    Public Sub DisplaySize_Buttons_FollowTheirRules()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            Dim i_dspDisplay As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx = i_usrSession.Find(Of AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx)("AxFvxDisplayEx1")
            Dim i_btnPlus As Button = i_usrSession.Find(Of Button)("btnDispPlus")
            Dim i_btnMinus As Button = i_usrSession.Find(Of Button)("btnDispMinus")

            ' From magnification 1, minus halves it to 0.5, the lowest step, which disables minus.
            i_usrSession.Click("btnDispMinus")
            Assert.Equal(0.5, i_dspDisplay.Magnification)
            Assert.False(i_btnMinus.Enabled)
            i_usrSession.Click("btnDisp1")
            Assert.Equal(1.0, i_dspDisplay.Magnification)
            Assert.True(i_btnMinus.Enabled And i_btnPlus.Enabled)
            ' Plus is pressed until it disables itself, which happens at the largest step of 10.5.
            Do While i_btnPlus.Enabled
                i_usrSession.Click("btnDispPlus")
            Loop
            Assert.Equal(10.5, i_dspDisplay.Magnification)
            i_usrSession.Click("btnDispFull")
            ' Full fits the 640 x 480 frame inside the display, taking the smaller of the width
            ' and height ratios.
            Assert.Equal(Math.Min(i_dspDisplay.Width / 640, i_dspDisplay.Height / 480), i_dspDisplay.Magnification)
            Assert.True(i_btnMinus.Enabled And i_btnPlus.Enabled)
            ' An image over twice the display's width fits below 0.5, where minus ends.
            i_usrSession.Click("btnResetVideoConfFile", UserSession.PickFile(UserSession.Sample("type7.cfg")))
            i_usrSession.Click("btnDispFull")
            Assert.Equal(i_dspDisplay.Width / 2048, i_dspDisplay.Magnification)
            Assert.False(i_btnMinus.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AScope_CheckBox_TurnsTheProfileOnAndOff()
        Using i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
            Dim i_dspDisplay As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx = i_usrSession.Find(Of AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx)("AxFvxDisplayEx1")
            Dim i_fncProfileShown As Func(Of Boolean) =
                Function()
                    Dim i_bmpShown As Bitmap = i_usrSession.Shown()
                    ' Grey pixels have equal red, green and blue, so only the profile line can be
                    ' lime. Column 100 is searched over the whole height because the line's height
                    ' there depends on the middle row's level.
                    Return Enumerable.Range(0, i_bmpShown.Height).Any(Function(y) i_bmpShown.GetPixel(100, y).ToArgb() = Color.Lime.ToArgb())
                End Function

            ' Shown paints the control afresh through DrawToBitmap and OnPaint, so the new mode
            ' appears without pumping messages.
            i_usrSession.Find(Of CheckBox)("chkAScope").Checked = True
            Assert.Equal(FVXCOMDISPLAYEXLib.DISPLAYEX_ASCOPE_MODE.DISPLAYEX_ASCOPE_ON, i_dspDisplay.AScopeMode)
            Assert.True(i_fncProfileShown())
            i_usrSession.Find(Of CheckBox)("chkAScope").Checked = False
            Assert.Equal(FVXCOMDISPLAYEXLib.DISPLAYEX_ASCOPE_MODE.DISPLAYEX_ASCOPE_OFF, i_dspDisplay.AScopeMode)
            Assert.False(i_fncProfileShown())
        End Using
    End Sub

    <Fact>
    Public Sub Close_StopsFreerunAndClosesTheBoard()
        ' The session is not in a Using block, because it must be disposed before the board is
        ' checked.
        Dim i_usrSession As New UserSession(UserSession.Sample("type2.cfg"))
        Dim i_vidBoard As AxFVXCOMVIDEOLib.AxFvxVideo = i_usrSession.Find(Of AxFVXCOMVIDEOLib.AxFvxVideo)("AxFvxVideo1")
        Dim i_imgImage As AxFVXCOMIMAGELib.AxFvxImage = i_usrSession.Find(Of AxFVXCOMIMAGELib.AxFvxImage)("AxFvxImage1")
        i_usrSession.Click("btnFreerun")
        i_usrSession.MainForm.Close()
        ' Pumping lets any freerun tick still queued run after the close, and an empty message
        ' list then shows that none of them failed.
        UserSession.Pump(300)
        i_usrSession.Dispose()
        Assert.Empty(i_usrSession.Messages)

        Dim i_intErr As Integer
        ' Value fails with 6030 while no board is open, so this code shows that closing the form
        ' closed the board.
        Assert.ThrowsAny(Of Exception)(Sub() i_vidBoard.GrabSync(i_imgImage))
        i_vidBoard.GetErrReport(i_intErr)
        Assert.Equal(6030, i_intErr)
    End Sub
End Class
