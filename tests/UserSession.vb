''' <summary>
''' Runs frmMain as its user does: it starts through the licence and configuration dialogs, and
''' every dialog the program shows is answered from a timer, in the order queued. Message boxes are
''' read into Messages and closed.
''' </summary>
Friend NotInheritable Class UserSession
    Implements IDisposable

    Public ReadOnly MainForm As New video.frmMain()
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly m_queAnswers As New Queue(Of Action(Of Form))
    Private ReadOnly m_hshAnswered As New HashSet(Of Form)
    Private ReadOnly m_tmrAnswer As New Timer With {.Interval = 20}

    ''' <summary>Starts frmMain; the licence is accepted and strConfFile picked (Nothing cancels).</summary>
    Public Sub New(ByVal strConfFile As String)
        AddHandler m_tmrAnswer.Tick, AddressOf Answer
        m_tmrAnswer.Start()
        m_queAnswers.Enqueue(Sub(frmLicence) ClickOn(frmLicence, "btnAccept"))
        m_queAnswers.Enqueue(PickFile(strConfFile))
        MainForm.Show()
    End Sub

    Public Shared Function Sample(ByVal strName As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, strName)
    End Function

    ''' <summary>Answers the configuration dialog: types the path and clicks OK, or cancels on Nothing.</summary>
    Public Shared Function PickFile(ByVal strConfFile As String) As Action(Of Form)
        Return Sub(frmDialog)
                   If strConfFile Is Nothing Then
                       ClickOn(frmDialog, "btnCancel")
                   Else
                       frmDialog.Controls.Find("txtVideoConfFilePath", True)(0).Text = strConfFile
                       ClickOn(frmDialog, "btnOK")
                   End If
               End Sub
    End Function

    ''' <summary>Answers a file dialog: types the file name and presses its accept button.</summary>
    Public Shared Function TypeFileName(ByVal strPath As String) As Action(Of Form)
        Return Sub(frmDialog)
                   Dim i_cmbName As ComboBox = AllControls(frmDialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   i_cmbName.Text = strPath
                   CType(frmDialog.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Public Function Find(Of T As Control)(ByVal strName As String) As T
        Return CType(MainForm.Controls.Find(strName, True)(0), T)
    End Function

    ''' <summary>Clicks a button of frmMain; the answers are given to the dialogs it shows.</summary>
    Public Sub Click(ByVal strName As String, ByVal ParamArray answers() As Action(Of Form))
        Array.ForEach(answers, AddressOf m_queAnswers.Enqueue)
        Find(Of Button)(strName).PerformClick()
    End Sub

    Public Sub Choose(ByVal strName As String, ByVal intIndex As Integer)
        Find(Of ComboBox)(strName).SelectedIndex = intIndex
    End Sub

    ''' <summary>Moves a slider as the user drags it: the value changes, then Scroll is raised.</summary>
    Public Sub Slide(ByVal strName As String, ByVal intValue As Integer)
        Dim i_trcSlider As TrackBar = Find(Of TrackBar)(strName)
        i_trcSlider.Value = intValue
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(i_trcSlider, {EventArgs.Empty})
    End Sub

    ''' <summary>What the display shows now.</summary>
    Public Function Shown() As Bitmap
        Dim i_ctlDisplay As Control = Find(Of Control)("AxFvxDisplayEx1")
        Dim i_bmpShown As New Bitmap(i_ctlDisplay.Width, i_ctlDisplay.Height)
        i_ctlDisplay.DrawToBitmap(i_bmpShown, New Rectangle(Point.Empty, i_ctlDisplay.Size))
        Return i_bmpShown
    End Function

    ''' <summary>Lets the program run its timers for the given time.</summary>
    Public Shared Sub Pump(ByVal intMilliseconds As Integer)
        Dim i_swWait As Stopwatch = Stopwatch.StartNew()
        Do While i_swWait.ElapsedMilliseconds < intMilliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each i_frmDialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If i_frmDialog.Modal AndAlso i_frmDialog.Visible AndAlso m_hshAnswered.Add(i_frmDialog) Then
                AddHandler i_frmDialog.VisibleChanged, AddressOf Hidden
                If i_frmDialog.GetType().Name = "MessageBoxForm" Then
                    Messages.Add(CStr(i_frmDialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(i_frmDialog)))
                    i_frmDialog.Close()
                ElseIf m_queAnswers.Count > 0 Then
                    ' Run after this tick, so that the timer answers what the answer itself shows.
                    i_frmDialog.BeginInvoke(m_queAnswers.Dequeue(), i_frmDialog)
                Else
                    Messages.Add("unexpected dialog: " & i_frmDialog.Text)
                    i_frmDialog.Close()
                End If
            End If
        Next
    End Sub

    ' A dialog shown again (the same form) is answered again.
    Private Sub Hidden(ByVal sender As Object, ByVal e As EventArgs)
        Dim i_frmDialog As Form = CType(sender, Form)
        If Not i_frmDialog.Visible Then
            RemoveHandler i_frmDialog.VisibleChanged, AddressOf Hidden
            m_hshAnswered.Remove(i_frmDialog)
        End If
    End Sub

    Private Shared Sub ClickOn(ByVal frmDialog As Form, ByVal strName As String)
        CType(frmDialog.Controls.Find(strName, True)(0), Button).PerformClick()
    End Sub

    Private Shared Function AllControls(ByVal ctlParent As Control) As IEnumerable(Of Control)
        Return ctlParent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        MainForm.Close()
        m_tmrAnswer.Dispose()
    End Sub
End Class
