''' <summary>
''' Opens a frame-grabber capture device through AxFvxVideo1, grabs frames into AxFvxImage1 and
''' draws them with AxFvxDisplayEx1, after the user accepts a licence dialog and picks a video
''' configuration file. setVideoConfFile is the central routine. It closes any open device and
''' resets the capability flags and their controls. It then reopens the device, sets offset,
''' exposure and hardware-binarization support from the capture type the device reports, and fills
''' the channel, trigger and image-type lists. The m_blnVideoOpened flag and those capability flags
''' gate the later combo, trackbar and timer handlers, so user changes reach the device only when
''' the open worked and the type supports them. Single grabs and timer-driven freerun both time
''' GrabSync and redraw, and freerun (m_bInFreerun) is stopped before a reopen or on close. Device
''' errors are read as a numeric code from the video control and turned into text by
''' GetFvxVideoErrMsg.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' True only after OpenDevice, ChangeImageSize and the first GrabSync in setVideoConfFile all
    ''' succeed. The combo, trackbar, timer and closing handlers check it, while btnGrab relies on
    ''' being enabled only while it is True.
    ''' </summary>
    Dim m_blnVideoOpened As Boolean

    Dim m_strVideoConfFilePath As String
    ''' <summary>
    ''' True only for capture types other than 1, 4, 5 and 8. It gates the image-type combo and the
    ''' threshold trackbar.
    ''' </summary>
    Dim m_blnCanHWBinarize As Boolean


    ''' <summary>
    ''' False only for capture types 4 and 8 after an open, and reset to False at the start of every
    ''' reopen.
    ''' </summary>
    Dim m_bCanOffSet As Boolean
    ''' <summary>
    ''' False for capture types 1 and 5, True for the rest after an open. trcExposure_Scroll checks
    ''' it before writing to the device.
    ''' </summary>
    Dim m_bCanExposure As Boolean


    ''' <summary>
    ''' True while Timer1 drives repeated grabs and btnGrab is disabled. Cleared by the stop branch
    ''' of btnFreerun_Click, by a grab error in Timer1_Tick and by btnResetVideoConfFile_Click.
    ''' </summary>
    Dim m_bInFreerun As Boolean


    ''' <summary>
    ''' Holds the type from the last successful GetCaptureType so cmbChannel_SelectedIndexChanged
    ''' can skip SetChannel for types 4 and 8.
    ''' </summary>
    Dim m_intCaptureType As Integer
   
    ''' <summary>
    ''' Grab and freerun stay disabled until setVideoConfFile opens a device. Any licence-dialog
    ''' result other than Yes ends the process with End before any device is touched.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnVideoOpened = False

        Me.btnGrab.Enabled = False
        Me.btnFreerun.Enabled = False

        If frmLicence.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
            End
        End If

        Call setVideoConfFile()

    End Sub
    ''' <summary>
    ''' Reopens the capture device from a chosen configuration file and rebuilds every
    ''' device-dependent control. If the dialog is cancelled the path stays empty, so the whole
    ''' block is skipped and the previous device and control state remain, but the Finally part
    ''' still recreates the display and redraws.
    ''' </summary>
    Private Sub setVideoConfFile()
        Dim dlgVideoConf As New frmSelectVideoConfFile()

        Dim i_intRet As Integer
        Dim i_intCaptureNum As Integer
        Dim i_intCaptureType As Integer
        Dim i_intTriggerType As Integer
        Dim i_intPortNum As Integer
        Dim i_intCol As Integer

        m_strVideoConfFilePath = ""
        If dlgVideoConf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_strVideoConfFilePath = dlgVideoConf.strVideoConfFilePath
        End If

        Try
            If m_strVideoConfFilePath.Length > 0 Then

                '既に開かれていた場合
                AxFvxVideo1.VideoConfFile = m_strVideoConfFilePath
                ' The flag and grab buttons are cleared before OpenDevice, so a failed open leaves
                ' grabbing disabled and m_blnVideoOpened False.
                If m_blnVideoOpened Then
                    AxFvxVideo1.CloseDevice()
                End If
                m_blnVideoOpened = False
                Me.btnGrab.Enabled = False
                Me.btnFreerun.Enabled = False

                '各種ビデオオフセット関連はOFFに初期化
                m_bCanOffSet = False
                Me.txtOffset.Enabled = False
                Me.trcOffSet.Enabled = False

                '各種露光時間関連はOFFに初期化
                m_bCanExposure = False
                Me.txtExposure.Enabled = False
                Me.trcExposure.Enabled = False


                '各種ハードウェア２値化関連はOFFに初期化
                m_blnCanHWBinarize = False

                Me.cmbImageType.Enabled = False
                Me.txtBinLevel.Enabled = False
                Me.trcBinLevel.Enabled = False


                AxFvxVideo1.VideoConfFile = m_strVideoConfFilePath
                ' Runs in this order: open, a 350 ms pause, size AxFvxImage1 to the device, then a
                ' first grab. Any exception jumps to Catch before the flag and buttons are set, so
                ' they turn on only if all four calls succeed.
                AxFvxVideo1.OpenDevice()
                System.Threading.Thread.Sleep(350)
                AxFvxVideo1.ChangeImageSize(AxFvxImage1.GetOcx)
                AxFvxVideo1.GrabSync(AxFvxImage1.GetOcx)
                m_blnVideoOpened = True
                Me.btnGrab.Enabled = True
                Me.btnFreerun.Enabled = True

                ' The control returns board count, capture type and trigger mode through ByRef
                ' arguments.
                AxFvxVideo1.GetCaptureNum(i_intCaptureNum)
                AxFvxVideo1.GetCaptureType(i_intCaptureType)
                m_intCaptureType = i_intCaptureType
                AxFvxVideo1.GetTrigger(i_intTriggerType)
                ' Ports per board by capture type. The channel list length is board count times
                ' this value, and an unknown type gives 0 ports.
                Select Case i_intCaptureType
                    Case 1
                        'FV21Pro-Multi
                        'FV21Pro
                        i_intPortNum = 4
                    Case 2
                        'FV21-SBS
                        i_intPortNum = 2
                    Case 3
                        'FV21-Multi
                        'FV21-BAY
                        i_intPortNum = 2
                    Case 4
                        'DCAM
                        i_intPortNum = 1
                    Case 5
                        'FV21Pro-Multi-HT
                        i_intPortNum = 4
                    Case 6
                        'FV22
                        i_intPortNum = 4
                    Case 7
                        'FV22-SBS
                        i_intPortNum = 2
                    Case 8
                        'DCAM-Direct
                        i_intPortNum = 1
                    Case Else
                        i_intPortNum = 0
                End Select

                '!!!!!!!!!!!!注意!!!!!!!!!!!!!
                'FV21Pro-Multiではビデオ同期をとっているため、同時にMultiシリーズのカメラが２台
                '以上接続されている場合、チャンネル毎に取り込みを行えません。
                'チャンネル設定を行う場合は、ビデオ互換モードをONにしてください。
                'この設定がない場合、ビデオチャンネルの選択が有効になりません。


                cmbChannel.Items.Clear()
                'FV21Pro-Multiを初期化
                For i_intCol = 0 To (i_intCaptureNum * i_intPortNum) - 1
                    ' Entries run from CH0 to CH(n-1), where n is boards times ports. For example,
                    ' two boards of type 2 give 2 × 2 = 4 entries, CH0 to CH3.
                    Call cmbChannel.Items.Add("CH" & i_intCol.ToString("0"))
                Next

                ' m_blnVideoOpened is already True here, so this selection raises
                ' cmbChannel_SelectedIndexChanged, which sends channel 0 to the device unless the
                ' type is 4 or 8.
                cmbChannel.SelectedIndex = 0

                ' The list index doubles as the trigger mode value passed to SetTrigger. The third
                ' entry, index 2, is offered only for capture types 2 and above.
                Call cmbTrigger.Items.Clear()
                Call cmbTrigger.Items.Add("ノーマル")
                Call cmbTrigger.Items.Add("内部トリガ(SW)")
                If i_intCaptureType >= 2 Then
                    Call cmbTrigger.Items.Add("外部トリガ(Ext)")
                End If

                ' Selecting the mode just read from the device fires
                ' cmbTrigger_SelectedIndexChanged, which writes the same value back through
                ' SetTrigger.
                cmbTrigger.SelectedIndex = i_intTriggerType
                '無し
                '1画素1bitで2値化
                '1画素8bitで2値化
                '1画素8bitで閾値以上を255に
                cmbImageType.Items.Clear()
                ' The list index is passed directly as the binarize mode in
                ' cmbImageType_SelectedIndexChanged.
                Call cmbImageType.Items.Add("無し")
                Call cmbImageType.Items.Add("1画素1bitで2値化")
                Call cmbImageType.Items.Add("1画素8bitで2値化(0/255)")
                Call cmbImageType.Items.Add("1画素8bitで閾値以上を255に")
                ' The change event fires here but does nothing, because m_blnCanHWBinarize was
                ' reset to False above and is set only further down.
                cmbImageType.SelectedIndex = 0

                ' The range is set on every open so a previously opened type 6/7 board does not
                ' leave the wide range in place, and so a type 6/7 board's offset fits the trackbar.
                trcOffSet.Minimum = If(i_intCaptureType = 6 Or i_intCaptureType = 7, -512, -128)
                trcOffSet.Maximum = If(i_intCaptureType = 6 Or i_intCaptureType = 7, 511, 127)
                ' The labels show the narrow range at this point. For types 6 and 7 they are
                ' replaced at the end of this block.
                lbVideoOffsetMin.Text = -128
                lbVideoOffsetMax.Text = 127

                ' Capability table: types 1 and 5 get offset only, and types 4 and 8 get exposure
                ' only. Every other type, including unknown ones, gets offset, exposure and
                ' hardware binarization.
                If i_intCaptureType = 1 Or i_intCaptureType = 5 Then
                    'FV21-Pro-MultiまたはFV21-Pro-Multi-HTの場合
                    m_bCanOffSet = True
                    m_bCanExposure = False

                    m_blnCanHWBinarize = False


                ElseIf i_intCaptureType = 4 Or i_intCaptureType = 8 Then
                    'DCAMまたは DCAM-Directの場合
                    m_bCanOffSet = False
                    m_bCanExposure = True

                    m_blnCanHWBinarize = False
                Else
                    'FV21-SBS FV21-BAY もしくは FV22-SBS の場合
                    m_bCanOffSet = True
                    m_bCanExposure = True

                    m_blnCanHWBinarize = True
                End If

                If m_bCanOffSet = True Then
                    ' Setting Value from code does not raise the trackbar's Scroll event, so
                    ' loading the device offset here does not write it back.
                    AxFvxVideo1.GetVideoOffset(i_intRet)
                    trcOffSet.Value = i_intRet
                    txtOffset.Text = i_intRet

                    txtOffset.Enabled = True
                    trcOffSet.Enabled = True
                End If

                If m_bCanExposure = True Then
                    ' The device value is 1000 times the trackbar unit. For example, 20000 read
                    ' here shows as 20, and trcExposure_Scroll multiplies by 1000 again when
                    ' writing.
                    AxFvxVideo1.GetExposureTime(i_intRet)

                    trcExposure.Value = i_intRet / 1000

                    txtExposure.Text = i_intRet / 1000

                    txtExposure.Enabled = True
                    trcExposure.Enabled = True
                End If

                If m_blnCanHWBinarize = True Then
                    ' The combo is enabled only here, so image-type changes stay locked for types
                    ' without hardware binarization.
                    Me.cmbImageType.Enabled = True
                    AxFvxVideo1.GetBinarizeThreshold(i_intRet)
                    trcBinLevel.Value = i_intRet
                    txtBinLevel.Text = i_intRet

                    txtBinLevel.Enabled = True
                    trcBinLevel.Enabled = True
                End If


                'LineScanの場合、オフセットの設定値が異なるため再指定
                'またハードウェア２値化モードが異なる
                If i_intCaptureType = 6 Or i_intCaptureType = 7 Then
                    ' Types 6 and 7 offer only the first two image types. The list is rebuilt
                    ' after m_blnCanHWBinarize has already become True for them.
                    cmbImageType.Items.Clear()
                    Call cmbImageType.Items.Add("無し")
                    Call cmbImageType.Items.Add("1画素1bitで2値化")
                    ' Because the list was just cleared, index 0 is a new selection. With
                    ' binarization now allowed, cmbImageType_SelectedIndexChanged sends mode 0 and
                    ' resizes the image.
                    cmbImageType.SelectedIndex = 0

                    trcOffSet.Minimum = -512
                    trcOffSet.Maximum = 511
                    ' The labels are widened to match the -512 to 511 trackbar range used for
                    ' these types.
                    lbVideoOffsetMin.Text = -512
                    lbVideoOffsetMax.Text = 511
                End If
            End If
        Catch
            ' Any exception raised in the block lands here. The code is fetched from the video
            ' control and turned into a message by GetFvxVideoErrMsg.
            AxFvxVideo1.GetErrReport(i_intRet)
            MsgBox(Me.GetFvxVideoErrMsg(i_intRet), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "エラー")
        Finally
            ' Runs after success, failure or a cancelled dialog, so the display is always rebuilt
            ' and shows whatever AxFvxImage1 currently holds.
            Call AxFvxDisplayEx1.CreateDisplay()
            Call AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
        End Try
    End Sub

    Private Sub chkAScope_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAScope.CheckedChanged
        If chkAScope.Checked = True Then
            ' The checkbox maps to A-scope mode 1 when checked and 0 when unchecked.
            AxFvxDisplayEx1.AScopeMode = CType(1, FVXCOMDISPLAYEXLib.DISPLAYEX_ASCOPE_MODE)
        Else
            AxFvxDisplayEx1.AScopeMode = CType(0, FVXCOMDISPLAYEXLib.DISPLAYEX_ASCOPE_MODE)
        End If

    End Sub

    Private Sub btnDisp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisp1.Click
        ' Returns to 1:1 zoom. Both step buttons are re-enabled because 1.0 lies inside the range
        ' they allow.
        AxFvxDisplayEx1.Magnification = 1.0#
        Me.btnDispPlus.Enabled = True
        Me.btnDispMinus.Enabled = True
    End Sub

    Private Sub btnDispMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispMinus.Click
        ' Zoom steps down by 0.5, and minus disables once the result is at or below 0.5. For
        ' example, 1.0 becomes 0.5 and disables the button.
        AxFvxDisplayEx1.Magnification = AxFvxDisplayEx1.Magnification - 0.5
        If AxFvxDisplayEx1.Magnification <= 0.5 Then
            Me.btnDispMinus.Enabled = False
        Else
            Me.btnDispMinus.Enabled = True
        End If
        Me.btnDispPlus.Enabled = True
    End Sub

    Private Sub btnDispPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispPlus.Click
        ' Plus disables only once the result exceeds 10.0. For example, 10.0 becomes 10.5 and then
        ' disables.
        AxFvxDisplayEx1.Magnification = AxFvxDisplayEx1.Magnification + 0.5
        If AxFvxDisplayEx1.Magnification > 10.0 Then
            Me.btnDispPlus.Enabled = False
        Else
            Me.btnDispPlus.Enabled = True
        End If
        Me.btnDispMinus.Enabled = True
    End Sub

    Private Sub btnDispFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispFull.Click
        Dim i_widthZoom As Double
        Dim i_heightZoom As Double

        ' Fits the whole image by taking the smaller of the two ratios. For example, a 640×480
        ' display and a 1280×720 image give 0.5 and about 0.667, so 0.5 is used.
        i_widthZoom = AxFvxDisplayEx1.Width() / AxFvxImage1.ImageWidth
        i_heightZoom = AxFvxDisplayEx1.Height() / AxFvxImage1.ImageHeight

        If i_widthZoom < i_heightZoom Then
            AxFvxDisplayEx1.Magnification = i_widthZoom
        Else
            AxFvxDisplayEx1.Magnification = i_heightZoom
        End If
        Me.btnDispPlus.Enabled = True
        ' Minus stays usable only when the fitted zoom is above 0.5, matching the rule in
        ' btnDispMinus_Click.
        Me.btnDispMinus.Enabled = AxFvxDisplayEx1.Magnification > 0.5
    End Sub

    ''' <summary>
    ''' Times one synchronous grab. The Finally part redraws and shows the time even on failure, in
    ''' which case i_dblGrabTime is still 0 and the box reads "0.00ms".
    ''' </summary>
    Private Sub btnGrab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrab.Click
        Dim i_dblGrabTime As Double
        Dim i_intErr As Integer

        Try
            AxFvxPerformanceCounter1.StartCount()
            AxFvxVideo1.GrabSync(Me.AxFvxImage1.GetOcx())
            AxFvxPerformanceCounter1.StopCount(i_dblGrabTime)
        Catch
            AxFvxVideo1.GetErrReport(i_intErr)
            MsgBox("取込エラー発生 " & Me.GetFvxVideoErrMsg(i_intErr), MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "エラー")
        Finally
            Call AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
            ' In this numeric format "m" and "s" are literal text, so 12.3 becomes "12.30ms".
            Me.txtGrabTime.Text = i_dblGrabTime.ToString("0.00ms")
        End Try

    End Sub

    Private Sub btnFreerun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreerun.Click

        ' Toggles freerun. Grab is disabled while Timer1 runs so single grabs do not interleave
        ' with timer grabs.
        If m_bInFreerun = True Then

            Timer1.Enabled = False

            Me.btnGrab.Enabled = True
            Me.btnFreerun.Text = "Freerun"

        Else

            ' Each tick stops the timer during its own grab, so a grab slower than 100 ms delays
            ' the next tick instead of letting ticks pile up.
            Timer1.Interval = 100
            Timer1.Start()

            Me.btnGrab.Enabled = False
            Me.btnFreerun.Text = "Stop"

        End If

        m_bInFreerun = Not m_bInFreerun
        ' Lets the new button text repaint before the handler returns.
        Application.DoEvents()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i_intErr As Integer
        Dim i_dblGrabTime As Double

        ' The timer is stopped first and re-enabled only after a successful grab, or when no
        ' device is open, so ticks never overlap a running GrabSync.
        Timer1.Stop()

        Try
            If m_blnVideoOpened Then

                AxFvxPerformanceCounter1.StartCount()
                AxFvxVideo1.GrabSync(Me.AxFvxImage1.GetOcx)
                AxFvxPerformanceCounter1.StopCount(i_dblGrabTime)

            End If
            Timer1.Enabled = True

        Catch
            AxFvxVideo1.GetErrReport(i_intErr)
            MsgBox("取込エラー発生 " & Me.GetFvxVideoErrMsg(i_intErr), MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "エラー")
            ' A failed grab leaves freerun fully off, in the same state as pressing Stop.
            Timer1.Enabled = False

            Me.btnGrab.Enabled = True
            Me.btnFreerun.Text = "Freerun"
            m_bInFreerun = False

        Finally
            ' The redraw and time display run on every tick, including error ticks, where the time
            ' shows as 0.00ms.
            Call AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
            Me.txtGrabTime.Text = i_dblGrabTime.ToString("0.00ms")

        End Try
    End Sub
    Private Sub btnSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveImage.Click
        Dim i_intErr As Integer
        Dim i_dlgResult As DialogResult

        SaveFileDialog1.InitialDirectory = Application.StartupPath
        SaveFileDialog1.Filter = "bitmap file(*.bmp)|*.bmp"
        '拡張子.bmpを抜かさない
        SaveFileDialog1.DefaultExt = "*.bmp"

        i_dlgResult = SaveFileDialog1.ShowDialog()

        ' Saves only when the dialog returns OK and a file name was given.
        If i_dlgResult = Windows.Forms.DialogResult.OK And SaveFileDialog1.FileName.Length > 0 Then
            AxFvxFileAccess1.FilePath = SaveFileDialog1.FileName
            Try
                ' Writes the current contents of AxFvxImage1 as a bitmap to the chosen path.
                Call AxFvxFileAccess1.SaveBitmap(AxFvxImage1.GetOcx())
            Catch
                ' The raw numeric code is shown here because this error comes from the file-access
                ' control, not from the video control that GetFvxVideoErrMsg maps.
                AxFvxFileAccess1.GetErrReport(i_intErr)
                MsgBox("保存に失敗しました。(" & "ErrCode=" & i_intErr.ToString & ")", MsgBoxStyle.Exclamation, "保存失敗")
            End Try

        End If


    End Sub

    Private Sub btnResetVideoConfFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetVideoConfFile.Click
        ' Freerun is stopped first so Timer1 cannot call GrabSync while setVideoConfFile closes
        ' and reopens the device. If that dialog is then cancelled, freerun stays off and the old
        ' device remains open.
        If m_bInFreerun = True Then
            Timer1.Stop()
            Timer1.Enabled = False

            Me.btnGrab.Enabled = True
            Me.btnFreerun.Text = "Freerun"
            m_bInFreerun = False

        End If

        Call setVideoConfFile()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped before CloseDevice so no later tick grabs from a closed device.
        Timer1.Stop()
        If m_blnVideoOpened Then
            AxFvxVideo1.CloseDevice()

        End If
    End Sub

    Private Sub cmbChannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChannel.SelectedIndexChanged
        Dim i_intErr As Integer

        If m_blnVideoOpened Then

            ' Types 4 and 8 have a single port in the setVideoConfFile table, so channel selection
            ' is skipped for them. Other types receive the combo index as the channel number.
            If (4 <> m_intCaptureType) And (8 <> m_intCaptureType) Then

                Try
                    AxFvxVideo1.SetChannel(cmbChannel.SelectedIndex)
                Catch
                    AxFvxVideo1.GetErrReport(i_intErr)
                    MsgBox(Me.GetFvxVideoErrMsg(i_intErr), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "エラー")

                End Try

            End If
        End If

    End Sub

    Private Sub cmbTrigger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrigger.SelectedIndexChanged
        Dim i_intErr As Integer

        Try
            If m_blnVideoOpened Then
                ' The trigger list index is sent as the mode value, so entry order must match the
                ' device's mode numbering.
                AxFvxVideo1.SetTrigger(cmbTrigger.SelectedIndex)
            End If
            
        Catch
            AxFvxVideo1.GetErrReport(i_intErr)
            MsgBox(Me.GetFvxVideoErrMsg(i_intErr), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "エラー")

        End Try

    End Sub

    Private Sub cmbImageType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbImageType.SelectedIndexChanged
        Dim i_intErr As Integer

        Try
            If m_blnVideoOpened And (m_blnCanHWBinarize) Then

                ' ChangeImageSize follows every mode change so AxFvxImage1 matches the device
                ' output before the next grab.
                AxFvxVideo1.SetBinarizeMode(cmbImageType.SelectedIndex)
                'イメージサイズの変更
                AxFvxVideo1.ChangeImageSize(AxFvxImage1.GetOcx)
            End If

        Catch
            AxFvxVideo1.GetErrReport(i_intErr)
            MsgBox(Me.GetFvxVideoErrMsg(i_intErr), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "エラー")

        End Try

    End Sub

    ''' <summary>
    ''' Scroll fires only when the user moves the trackbar. The text box mirrors the value, and the
    ''' offset is written unscaled.
    ''' </summary>
    Private Sub trcOffSet_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcOffSet.Scroll
        Dim i_intErr As Integer

        Try
            If m_blnVideoOpened And (m_bCanOffSet) Then

                txtOffset.Text = trcOffSet.Value
                AxFvxVideo1.SetVideoOffset(trcOffSet.Value)

            End If

        Catch
            AxFvxVideo1.GetErrReport(i_intErr)
            MsgBox(GetFvxVideoErrMsg(i_intErr), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the threshold into the text box and writes it to the device, but only while a device
    ''' is open and hardware binarization is allowed.
    ''' </summary>
    Private Sub trcBinLevel_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcBinLevel.Scroll
        Dim i_intErr As Integer

        Try
            If m_blnVideoOpened And m_blnCanHWBinarize Then

                txtBinLevel.Text = trcBinLevel.Value
                AxFvxVideo1.SetBinarizeTheshold(trcBinLevel.Value)

            End If

        Catch
            AxFvxVideo1.GetErrReport(i_intErr)
            MsgBox(GetFvxVideoErrMsg(i_intErr), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "エラー")

        End Try
    End Sub

    Private Sub trcExposure_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trcExposure.Scroll
        Dim i_intErr As Integer

        Try
            If m_blnVideoOpened And (m_bCanExposure) Then

                txtExposure.Text = trcExposure.Value
                ' This is the inverse of the read in setVideoConfFile. For example, a trackbar
                ' value of 20 is written as 20000.
                AxFvxVideo1.SetExposureTime(trcExposure.Value * 1000)

            End If

        Catch
            AxFvxVideo1.GetErrReport(i_intErr)
            MsgBox(GetFvxVideoErrMsg(i_intErr), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "エラー")


        End Try
    End Sub

    ''' <summary>
    ''' Returns a fixed message for each known device error code, assigned through the function
    ''' name. Codes 6040 and 6360 share the same text, and any code not listed, including 0, gives
    ''' the generic unknown-error message.
    ''' </summary>
    Private Function GetFvxVideoErrMsg(ByVal intErr As Integer) As String
        Select Case intErr
            Case 6001
                GetFvxVideoErrMsg = "予期しないエラーです。"
            Case 6002
                GetFvxVideoErrMsg = "サポートされていません。"
            Case 6005
                GetFvxVideoErrMsg = "パラメータが不正です。"
            Case 6010
                GetFvxVideoErrMsg = "メモリの確保に失敗しました。"
            Case 6015
                GetFvxVideoErrMsg = "DLLファイルがみつかりません。"
            Case 6020
                GetFvxVideoErrMsg = "デバイスのオープンに失敗しました。"
            Case 6021
                GetFvxVideoErrMsg = "既にオープンされています。"
            Case 6030
                GetFvxVideoErrMsg = "キャプチャがオープンされていません。"
            Case 6031
                GetFvxVideoErrMsg = "キャプチャボードが足りません。"
            Case 6032
                GetFvxVideoErrMsg = "デバイスIDが不正です。"
            Case 6037
                GetFvxVideoErrMsg = "GrabASync中のため処理が行えません。"
            Case 6040
                GetFvxVideoErrMsg = "画像取り込みに失敗しました。"
            Case 6041
                GetFvxVideoErrMsg = "タイムアウトが発生しました。"
            Case 6042
                GetFvxVideoErrMsg = "画像データが不正です。"
            Case 6043
                GetFvxVideoErrMsg = "画像入力に失敗しました。"
            Case 6044
                GetFvxVideoErrMsg = "ステータスチェックに失敗しました。"
            Case 6045
                GetFvxVideoErrMsg = "設定した画像サイズが一致していないか、WOIウィンドウが１つも設定されていません。"
            Case 6046
                GetFvxVideoErrMsg = "画像メモリのロックに失敗しました。"
            Case 6047
                GetFvxVideoErrMsg = "画像メモリのアンロックに失敗しました。"
            Case 6048
                GetFvxVideoErrMsg = "ハンドルが不正です。"
            Case 6052
                GetFvxVideoErrMsg = "モードの変更に失敗しました。"
            Case 6053
                GetFvxVideoErrMsg = "モードの取得に失敗しました。"
            Case 6054
                GetFvxVideoErrMsg = "キャプチャサイズの変更に失敗しました。"
            Case 6055
                GetFvxVideoErrMsg = "画像サイズ取得に失敗しました。"
            Case 6056
                GetFvxVideoErrMsg = "キャプチャオフセット設定に失敗しました。"
            Case 6058
                GetFvxVideoErrMsg = "ビデオオフセットの設定に失敗しました。"
            Case 6060
                GetFvxVideoErrMsg = "露光時間の設定に失敗しました。"
            Case 6061
                GetFvxVideoErrMsg = "露光時間の取得に失敗しました。"
            Case 6062
                GetFvxVideoErrMsg = "タイムアウトの変更に失敗しました。"
            Case 6063
                GetFvxVideoErrMsg = "タイムアウト取得に失敗しました。"
            Case 6066
                GetFvxVideoErrMsg = "2値化設定に失敗しました。"
            Case 6074
                GetFvxVideoErrMsg = "トリガモードの変更に失敗しました。"
            Case 6080
                GetFvxVideoErrMsg = "ビデオ設定ファイルが見つかりません。"
            Case 6081
                GetFvxVideoErrMsg = "ビデオ設定ファイルパスが設定されていません。"
            Case 6085
                GetFvxVideoErrMsg = "カメラコマンドファイルが見つかりません。"
            Case 6100
                GetFvxVideoErrMsg = "SIOコマンドが使用できません。"
            Case 6101
                GetFvxVideoErrMsg = "SIOコマンドが見つかりません。"
            Case 6102
                GetFvxVideoErrMsg = "SIOタイムアウトが発生しました。カメラが正しく接続されていることを確認してください。"
            Case 6150
                GetFvxVideoErrMsg = "ローカルバッファ以上のサイズを指定しています。"
            Case 6200
                GetFvxVideoErrMsg = "カメラが接続されていないか、電源が入っていません。"
            Case 6201
                GetFvxVideoErrMsg = "カメラの初期化に失敗しました。"
            Case 6202
                GetFvxVideoErrMsg = "カメラリフレッシュに失敗しました。"
            Case 6203
                GetFvxVideoErrMsg = "カメラセーブに失敗しました。"
            Case 6204
                GetFvxVideoErrMsg = "カメラロードに失敗しました。"
            Case 6210
                GetFvxVideoErrMsg = "BitWidth設定に失敗しました。"
            Case 6211
                GetFvxVideoErrMsg = "Bit幅取得に失敗しました。"
            Case 6212
                GetFvxVideoErrMsg = "CCの設定に失敗しました。"
            Case 6213
                GetFvxVideoErrMsg = "CCの取得に失敗しました。"
            Case 6214
                GetFvxVideoErrMsg = "SIOモード設定に失敗しました。"
            Case 6216
                GetFvxVideoErrMsg = "SIOパラメータの設定に失敗しました。"
            Case 6217
                GetFvxVideoErrMsg = "SIOパラメータの取得に失敗しました。"
            Case 6218
                GetFvxVideoErrMsg = "WOIウィンドウの設定に失敗しました。"
            Case 6220
                GetFvxVideoErrMsg = "WOI Enableの設定に失敗しました。"
            Case 6222
                GetFvxVideoErrMsg = "WOIモードの設定に失敗しました。"
            Case 6221
                GetFvxVideoErrMsg = "WOI Enableの取得に失敗しました。"
            Case 6223
                GetFvxVideoErrMsg = "WOIモードの取得に失敗しました。 "
            Case 6360
                GetFvxVideoErrMsg = "画像取り込みに失敗しました。"
            Case Else
                GetFvxVideoErrMsg = "不明なエラー"
        End Select
    End Function
End Class
