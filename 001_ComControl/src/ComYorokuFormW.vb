''' <summary>
''' Shows one page of a step-by-step wizard. Setting StepNo redraws one of two progress gauges and
''' decides which navigation buttons appear. Values up to 8 use the first gauge, which has seven
''' markers and an end position. Values 11 to 14 use the second gauge, which has three markers and
''' an end position. Each button closes the form with a DialogResult for the caller to read: OK for
''' start, skip and next, Retry for previous, and Cancel for stop and logout. Overridable hooks can
''' keep the form open by returning False, and the owning form stays hidden while this one is shown.
''' </summary>
Public Class ComYorokuFormW
    Inherits ComYorokuFormA


    ''' <summary>
    ''' Only the designer setup runs here. The step layout is applied only when StepNo is assigned,
    ''' because the initial value of _StepNo never passes through the setter.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    ''' <summary>
    ''' DefaultValue(0) matches the initial value of _StepNo, so the designer does not serialize
    ''' StepNo while it is 0.
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)>
    Public Property StepNo() As Integer
        Get
            Return _StepNo
        End Get
        Set(ByVal value As Integer)
            _StepNo = value
            ' In the designer only the value is stored. None of the layout below runs, so the
            ' design surface keeps the positions set in the designer.
            If Me.DesignMode Then

            Else
                '=========================================================================================================================
                '共通
                picStepGage2.Top = picStepGage1.Top

                ' The second-gauge markers are lined up with the first-gauge marker heights, as
                ' the second gauge is with the first. Both gauges therefore share one vertical
                ' position whichever of them is shown.
                picFinish21.Top = picFinish11.Top
                picFinish22.Top = picFinish11.Top
                picFinish23.Top = picFinish11.Top

                picStep21.Top = picStep11.Top
                picStep22.Top = picStep11.Top
                picStep23.Top = picStep11.Top


                ' Every gauge, finish, step and current-position image is hidden first. The
                ' matching case below then shows again only the images for the chosen step, so
                ' nothing from an earlier step stays visible.
                picStepGage1.イメージ表示 = False
                picStepGage2.イメージ表示 = False

                picFinish11.イメージ表示 = False
                picFinish12.イメージ表示 = False
                picFinish13.イメージ表示 = False
                picFinish14.イメージ表示 = False
                picFinish15.イメージ表示 = False
                picFinish16.イメージ表示 = False
                picFinish17.イメージ表示 = False
                picFinish21.イメージ表示 = False
                picFinish22.イメージ表示 = False
                picFinish23.イメージ表示 = False

                picStep11.イメージ表示 = False
                picStep12.イメージ表示 = False
                picStep13.イメージ表示 = False
                picStep14.イメージ表示 = False
                picStep15.イメージ表示 = False
                picStep16.イメージ表示 = False
                picStep17.イメージ表示 = False
                picStep21.イメージ表示 = False
                picStep22.イメージ表示 = False
                picStep23.イメージ表示 = False

                picCurrent1.イメージ表示 = False
                picCurrent2.イメージ表示 = False


                ' Only the markers of the gauge in use are moved. Values of 8 or less, including 0
                ' and negatives, lay out the first gauge, and any larger value lays out the
                ' second.
                If _StepNo <= 8 Then
                    ' Step markers sit 18 px right of and 6 px below the gauge origin and repeat
                    ' every 60 px. With picStepGage1.Left = 100, picStep13 lands at X = 100 + 138
                    ' = 238.
                    picStep11.Location = New Point(picStepGage1.Left + 18, picStepGage1.Top + 6)
                    picStep12.Location = New Point(picStepGage1.Left + 78, picStepGage1.Top + 6)
                    picStep13.Location = New Point(picStepGage1.Left + 138, picStepGage1.Top + 6)
                    picStep14.Location = New Point(picStepGage1.Left + 198, picStepGage1.Top + 6)
                    picStep15.Location = New Point(picStepGage1.Left + 258, picStepGage1.Top + 6)
                    picStep16.Location = New Point(picStepGage1.Left + 318, picStepGage1.Top + 6)
                    picStep17.Location = New Point(picStepGage1.Left + 378, picStepGage1.Top + 6)

                    ' Finish markers sit 5 px up and left of the gauge origin with the same 60 px
                    ' pitch. With Left = 100, picFinish13 lands at X = 215, which is 23 px left of
                    ' picStep13.
                    picFinish11.Location = New Point(picStepGage1.Left - 5, picStepGage1.Top - 5)
                    picFinish12.Location = New Point(picStepGage1.Left + 55, picStepGage1.Top - 5)
                    picFinish13.Location = New Point(picStepGage1.Left + 115, picStepGage1.Top - 5)
                    picFinish14.Location = New Point(picStepGage1.Left + 175, picStepGage1.Top - 5)
                    picFinish15.Location = New Point(picStepGage1.Left + 235, picStepGage1.Top - 5)
                    picFinish16.Location = New Point(picStepGage1.Left + 295, picStepGage1.Top - 5)
                    picFinish17.Location = New Point(picStepGage1.Left + 355, picStepGage1.Top - 5)
                Else
                    ' The second gauge has three markers on a wider 100 px pitch, still offset 18
                    ' px across and 6 px down.
                    picStep21.Location = New Point(picStepGage2.Left + 18, picStepGage2.Top + 6)
                    picStep22.Location = New Point(picStepGage2.Left + 118, picStepGage2.Top + 6)
                    picStep23.Location = New Point(picStepGage2.Left + 218, picStepGage2.Top + 6)

                    ' These markers keep the -5, -5 offset on the 100 px pitch. With Left = 100
                    ' they land at X = 95, 195 and 295.
                    picFinish21.Location = New Point(picStepGage2.Left - 5, picStepGage2.Top - 5)
                    picFinish22.Location = New Point(picStepGage2.Left + 95, picStepGage2.Top - 5)
                    picFinish23.Location = New Point(picStepGage2.Left + 195, picStepGage2.Top - 5)

                End If

                ' A value that matches no case below leaves every gauge image hidden, with only
                ' the positioning above applied before the redraw.
                Select Case _StepNo

                    ' Step 0 is the start screen. It uses a plain border placed higher, at Top 90
                    ' with 29 lines, and shows only the start button.
                    Case 0 '開始
                        picBorder.UpImageName = "bkg_trans_up_plane"
                        picBorder.LineCount = 29
                        picBorder.Top = 90
                        btnStop.Visible = False
                        btnStart.Visible = True
                        btnPrev.Visible = False
                        btnSkip.Visible = False
                        btnNext.Visible = False

                    ' For step n from 1 to 7, the current marker sits on finish marker n, and
                    ' finish and step markers 1 to n-1 are shown. The border image name carries n
                    ' of 8. Step 1 shows skip in place of next.
                    Case 1
                        picStepGage1.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_1_8"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent1.Location = picFinish11.Location
                        picCurrent1.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnSkip.Visible = True
                        btnPrev.Visible = True
                        btnNext.Visible = False

                    ' Steps 2 to 7 share one button set: stop, previous and next, with skip
                    ' hidden.
                    Case 2
                        picStepGage1.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_2_8"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent1.Location = picFinish12.Location
                        picCurrent1.イメージ表示 = True
                        picFinish11.イメージ表示 = True
                        picStep11.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                    Case 3
                        picStepGage1.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_3_8"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent1.Location = picFinish13.Location
                        picCurrent1.イメージ表示 = True
                        picFinish11.イメージ表示 = True
                        picFinish12.イメージ表示 = True
                        picStep11.イメージ表示 = True
                        picStep12.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                    Case 4
                        picStepGage1.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_4_8"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent1.Location = picFinish14.Location
                        picCurrent1.イメージ表示 = True
                        picFinish11.イメージ表示 = True
                        picFinish12.イメージ表示 = True
                        picFinish13.イメージ表示 = True
                        picStep11.イメージ表示 = True
                        picStep12.イメージ表示 = True
                        picStep13.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                    Case 5
                        picStepGage1.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_5_8"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent1.Location = picFinish15.Location
                        picCurrent1.イメージ表示 = True
                        picFinish11.イメージ表示 = True
                        picFinish12.イメージ表示 = True
                        picFinish13.イメージ表示 = True
                        picFinish14.イメージ表示 = True
                        picStep11.イメージ表示 = True
                        picStep12.イメージ表示 = True
                        picStep13.イメージ表示 = True
                        picStep14.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                    Case 6
                        picStepGage1.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_6_8"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent1.Location = picFinish16.Location
                        picCurrent1.イメージ表示 = True
                        picFinish11.イメージ表示 = True
                        picFinish12.イメージ表示 = True
                        picFinish13.イメージ表示 = True
                        picFinish14.イメージ表示 = True
                        picFinish15.イメージ表示 = True
                        picStep11.イメージ表示 = True
                        picStep12.イメージ表示 = True
                        picStep13.イメージ表示 = True
                        picStep14.イメージ表示 = True
                        picStep15.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                    Case 7
                        picStepGage1.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_7_8"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent1.Location = picFinish17.Location
                        picCurrent1.イメージ表示 = True
                        picFinish11.イメージ表示 = True
                        picFinish12.イメージ表示 = True
                        picFinish13.イメージ表示 = True
                        picFinish14.イメージ表示 = True
                        picFinish15.イメージ表示 = True
                        picFinish16.イメージ表示 = True
                        picStep11.イメージ表示 = True
                        picStep12.イメージ表示 = True
                        picStep13.イメージ表示 = True
                        picStep14.イメージ表示 = True
                        picStep15.イメージ表示 = True
                        picStep16.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                    Case 8
                        picStepGage1.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_8_8"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        ' There is no eighth finish marker, so the current marker is drawn one 60
                        ' px pitch past picFinish17. With gauge Left = 100, that is X = 455 + 60 =
                        ' 515.
                        picCurrent1.Location = New Point(picFinish17.Location.X + 60, picFinish17.Location.Y)
                        picCurrent1.イメージ表示 = True
                        picFinish11.イメージ表示 = True
                        picFinish12.イメージ表示 = True
                        picFinish13.イメージ表示 = True
                        picFinish14.イメージ表示 = True
                        picFinish15.イメージ表示 = True
                        picFinish16.イメージ表示 = True
                        picFinish17.イメージ表示 = True
                        picStep11.イメージ表示 = True
                        picStep12.イメージ表示 = True
                        picStep13.イメージ表示 = True
                        picStep14.イメージ表示 = True
                        picStep15.イメージ表示 = True
                        picStep16.イメージ表示 = True
                        picStep17.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                        ' The skip button's position is read even though skip is hidden at this
                        ' step. The next button, restyled with the complete images, takes that
                        ' place on the last step.
                        Dim btnLocation = btnSkip.Location
                        btnNext.NormalImageName = "btn_l_p_complete_nml"
                        btnNext.HoverImageName = "btn_l_p_complete_hover"
                        btnNext.PushedImageName = "btn_l_p_complete_press"
                        btnNext.Location = btnLocation

                    ' Steps 11 to 14 drive the second gauge in the same pattern as steps 1 to 8
                    ' and also set the title to クラス編成. Step 11 shows skip in place of next, as
                    ' step 1 does.
                    Case 11
                        TitleString = "クラス編成"
                        picStepGage2.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_1_4"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent2.Location = picFinish21.Location
                        picCurrent2.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnSkip.Visible = True
                        btnPrev.Visible = True
                        btnNext.Visible = False

                    Case 12
                        TitleString = "クラス編成"
                        picStepGage2.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_2_4"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent2.Location = picFinish22.Location
                        picCurrent2.イメージ表示 = True
                        picFinish21.イメージ表示 = True
                        picStep21.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                    Case 13
                        TitleString = "クラス編成"
                        picStepGage2.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_3_4"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        picCurrent2.Location = picFinish23.Location
                        picCurrent2.イメージ表示 = True
                        picFinish21.イメージ表示 = True
                        picFinish22.イメージ表示 = True
                        picStep21.イメージ表示 = True
                        picStep22.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        btnNext.Visible = True

                    Case 14
                        TitleString = "クラス編成"
                        picStepGage2.イメージ表示 = True
                        picBorder.UpImageName = "bkg_trans_up_balloon_4_4"
                        picBorder.LineCount = 22
                        picBorder.Top = 156
                        ' The end position lies one 100 px pitch past picFinish23. With Left =
                        ' 100, that is X = 295 + 100 = 395.
                        picCurrent2.Location = New Point(picFinish23.Location.X + 100, picFinish23.Location.Y)
                        picCurrent2.イメージ表示 = True
                        picFinish21.イメージ表示 = True
                        picFinish22.イメージ表示 = True
                        picFinish23.イメージ表示 = True
                        picStep21.イメージ表示 = True
                        picStep22.イメージ表示 = True
                        picStep23.イメージ表示 = True

                        ログアウトボタン = False
                        btnStop.Visible = True
                        btnStart.Visible = False
                        btnPrev.Visible = True
                        btnSkip.Visible = False
                        ' As at step 8, the next button is restyled and moved onto the hidden skip
                        ' button's position.
                        Dim btnLocation = btnSkip.Location
                        btnNext.Visible = True
                        btnNext.NormalImageName = "btn_l_p_complete_nml"
                        btnNext.HoverImageName = "btn_l_p_complete_hover"
                        btnNext.PushedImageName = "btn_l_p_complete_press"
                        btnNext.Location = btnLocation

                End Select

                ' The image is rebuilt only after every visibility and position change for the
                ' step, and Invalidate then requests a repaint so the form shows that final state.
                CreateImage()
                Me.Invalidate()

            End If
        End Set
    End Property

    ''' <summary>
    ''' Backing field for StepNo. It starts at 0, but the step-0 layout appears only once StepNo is
    ''' assigned.
    ''' </summary>
    Private _StepNo As Integer = 0

    ''' <summary>
    ''' DefaultValue(True) matches _Wizard, so the designer writes this property only when it is set
    ''' to False.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)>
    Public Property ウイザード() As Boolean
        Get
            Return _Wizard
        End Get
        Set(ByVal value As Boolean)
            _Wizard = value

            ' In wizard mode, stop and previous are shown and メニューに戻る is cleared; otherwise the
            ' reverse applies. StepNo also sets btnStop and btnPrev, so whichever of the two
            ' properties is assigned last decides these buttons.
            If _Wizard Then
                btnStop.Visible = True
                メニューに戻る = False
                btnPrev.Visible = True
            Else
                btnStop.Visible = False
                メニューに戻る = True
                btnPrev.Visible = False

            End If

        End Set
    End Property
    ''' <summary>
    ''' Backing field for ウイザード, True unless set otherwise.
    ''' </summary>
    Private _Wizard As Boolean = True

    ''' <summary>
    ''' Hides the owner while this form is shown. This is skipped in the designer and when there is
    ''' no owner.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        If Not Me.DesignMode AndAlso Owner IsNot Nothing Then
            Owner.Visible = False
        End If
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)

        ' Shows the owner again however this form was closed, whichever DialogResult was set.
        If Owner IsNot Nothing Then
            Owner.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Logout reports Cancel, the same result as the stop button, and returns True.
    ''' </summary>
    Protected Overrides Function OnLogout() As Boolean
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Return True
    End Function

    ''' <summary>
    ''' Start always closes with OK. OnStart is a Sub and cannot refuse, so a subclass must finish
    ''' its work inside OnStart before the form closes.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        OnStart()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Hook for subclasses, called before start closes the form. It does nothing by default.
    ''' </summary>
    Protected Overridable Sub OnStart()
    End Sub

    ''' <summary>
    ''' Stop runs a confirmation, then OnStop, then a backup, and only then closes with Cancel. A No
    ''' answer or a False from OnStop leaves the form open with no backup taken.
    ''' </summary>
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click

        Dim IsSave = True
        ' The confirmation receives IsSave = False for steps 11 and above, the second-gauge range,
        ' and True for every lower step.
        If StepNo >= 11 Then
            IsSave = False
        End If

        If ComYorokuMessageD.ShowMessage(Me, IsSave) = DialogResult.No Then
            Exit Sub
        End If

        If Not Me.OnStop Then
            Exit Sub
        End If

        ' The backup runs only after both checks pass, and before DialogResult is set and the form
        ' closes.
        ComShare.Backup.Execute(Me)

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' By default stopping is allowed. An override returns False to keep the form open, which also
    ''' skips the backup.
    ''' </summary>
    Protected Overridable Function OnStop() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Previous closes with Retry rather than Cancel, so the caller can tell going back apart from
    ''' stopping.
    ''' </summary>
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        If Not Me.OnPrevious Then
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()

    End Sub

    ''' <summary>
    ''' By default going back is allowed. Returning False from this hook, OnSkip or OnNext keeps the
    ''' form open.
    ''' </summary>
    Protected Overridable Function OnPrevious() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Skip closes with OK, the same result as next, so DialogResult alone does not tell the caller
    ''' which button was used.
    ''' </summary>
    Private Sub btnSkip_Click(sender As Object, e As EventArgs) Handles btnSkip.Click
        If Not Me.OnSkip Then
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' By default skipping is allowed.
    ''' </summary>
    Protected Overridable Function OnSkip() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Next closes with OK once OnNext agrees. On steps 8 and 14 this is the restyled complete
    ''' button.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        If Not Me.OnNext Then
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' By default moving on is allowed.
    ''' </summary>
    Protected Overridable Function OnNext() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Swaps skip for next on the steps that show skip instead, steps 1 and 11, so the caller can
    ''' let the user move on from there.
    ''' </summary>
    Public Sub VisibleNextButton()
        btnNext.Visible = True
        btnSkip.Visible = False
    End Sub

    ''' <summary>
    ''' Hides next until the next StepNo assignment to a listed step sets its visibility again.
    ''' </summary>
    Public Sub UnvisibleNextButton()
        btnNext.Visible = False
    End Sub

    ''' <summary>
    ''' Hides previous until the next StepNo assignment to a listed step, or setting ウイザード to True,
    ''' shows it again.
    ''' </summary>
    Public Sub UnvisiblePrevButton()
        btnPrev.Visible = False
    End Sub
End Class
