' A Windows Forms sample that opens a CFviVideoRICE001 device, configures it from a user-chosen
' INI file, grabs frames into one shared image shown in CFviImageView1, and times each grab. Load
' initializes the vision library and fills the channel list. Shown requires the license dialog to
' return OK before the INI dialog opens the device, and only then binds the view to the image.
' m_flgVideoOpened gates device writes and timed grabs, while m_flgFreerun tracks the
' Timer1-driven continuous mode. Device failures are reported by reading m_video.ErrorCode in each
' catch.
Imports FVIL.Data
Imports FVIL.Video


Public Class Form_RICE0011CHSAMPLE

    ''' <summary>
    ''' Single image buffer shared by every grab, the view (bound in Shown) and the save handler;
    ''' ChangeImageSize sizes it to the device after each INI load.
    ''' </summary>
    Private m_image As New CFviImage
    Private m_video As New CFviVideoRICE001
    ''' <summary>
    ''' Used as a Start/Stop pair around each grab; Stop returns the elapsed time as a Double, shown
    ''' with three decimals.
    ''' </summary>
    Private m_timer As New FVIL.CFviTimeCounter
    ''' <summary>
    ''' Holds the last device error code read in a catch, used only to build the error message.
    ''' </summary>
    Private intErr As Integer
    ''' <summary>
    ''' An empty string means no file was chosen; fnSetIniFile resets it on every call.
    ''' </summary>
    Public m_strIniFilePath As String

    ''' <summary>
    ''' Set true only after Open returns; closing and the channel and offset handlers check it so
    ''' they skip a device that was never opened.
    ''' </summary>
    Private m_flgVideoOpened As Boolean
    Private m_flgFreerun As Boolean

    Private Sub FormMainLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'FVIL_Visionの初期化
        FVIL._SetUp.InitVisionLibrary()

        m_flgVideoOpened = False
        m_flgFreerun = False

        '時間
        TextBoxTime.Text = "0"

        '入力チャンネル
        ComboBoxChannel.Items.Clear()
        ' The list index equals the channel number, because SelectedIndex and InputChannel are
        ' converted directly into each other in both directions.
        ComboBoxChannel.Items.Add("0CH")
        ComboBoxChannel.Items.Add("1CH")
        ComboBoxChannel.Items.Add("2CH")
        ComboBoxChannel.Items.Add("3CH")

        ' This raises SelectedIndexChanged, but m_flgVideoOpened is still False here, so nothing
        ' is written to the device.
        ComboBoxChannel.SelectedIndex = 0

    End Sub
    '=====================================================================
    Private Sub formMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        '-------------------------------------------------
        '           　ライセンス認証
        '-------------------------------------------------
        Dim dialogLicense As New dialogLicence
        ' Any result other than OK closes the form before the INI dialog or the device open can
        ' run.
        If dialogLicense.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            Me.Close()
            Exit Sub
        End If
        fnSetIniFile()

        ' Bound after fnSetIniFile, so on success the view gets an image already sized by
        ' ChangeImageSize.
        CFviImageView1.Image = m_image

    End Sub

    Private Sub FormMainFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_flgVideoOpened Then
            m_video.Close()
            m_flgVideoOpened = False
        End If
    End Sub

    ''' <summary>
    ''' Order matters: pick a file, close any open device, open, wait, load the INI, resize the
    ''' image, then copy device values to the controls. Cancelling the file dialog closes the form,
    ''' and this also applies when the method is called from the reload button.
    ''' </summary>
    Private Sub fnSetIniFile()
        m_strIniFilePath = ""
        If Form_BROWSEINI.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_strIniFilePath = Form_BROWSEINI.strIniFilePath
        End If


        If m_strIniFilePath.Length > 0 Then


            Try
                'ビデオ
                If m_video.IsOpen Then
                    m_video.Close()
                    m_flgVideoOpened = False
                End If
                ' The flag is set right after Open, so a failure in a later step leaves the device
                ' open and the flag True for the Closing handler.
                m_video.Open(-1, 0)
                m_flgVideoOpened = True
                ' Pauses 350 ms between opening the device and loading its configuration.
                System.Threading.Thread.Sleep(350)

                If m_strIniFilePath.Length > 0 Then
                    m_video.LoadIniFile(m_strIniFilePath)
                End If

                ' Resizes m_image to match the settings just loaded, before any grab writes into
                ' it.
                m_video.ChangeImageSize(m_image)

                ' With the flag True, each of these assignments fires its change handler when the
                ' value differs, and the handler writes the same value back to the device.
                ComboBoxChannel.SelectedIndex = CInt(m_video.InputChannel)
                NumericUpDownOffset.Value = CDec(m_video.VideoOffset)

            Catch ex As Exception
                intErr = m_video.ErrorCode
                MessageBox.Show("ErrorCode= " & intErr.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Try

            End Try
        Else
            ' Without a path the form closes, so cancelling the INI browser ends this window.
            Me.Close()


        End If
    End Sub

    Private Sub ButtonGrabOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGrabOne.Click

        Try
            m_timer.Start()
            ' A synchronous grab on the UI thread; the timed span covers only this call.
            m_video.GrabImageSync(m_image)
            Dim dbl_time As Double = m_timer.Stop
            TextBoxTime.Text = dbl_time.ToString("0.000")
            CFviImageView1.Refresh()

        Catch ex As Exception
            intErr = m_video.ErrorCode
            MessageBox.Show("ErrorCode= " & intErr.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        End Try

    End Sub
    Private Sub ButtonGrabContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGrabContinue.Click
        If m_flgFreerun Then
            ButtonGrabContinue.Text = "Grab Continue"
            ButtonGrabOne.Enabled = True
            m_flgFreerun = False
            Timer1.Enabled = False
        Else
            ButtonGrabContinue.Text = "Stop"
            ButtonGrabOne.Enabled = False
            m_flgFreerun = True
            ' Each tick grabs once and re-arms the timer, so frames come about 100 ms after the
            ' previous grab ends.
            Timer1.Interval = 100
            Timer1.Start()
        End If
        Application.DoEvents()
    End Sub

    Private Sub Timer1Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping first keeps ticks from piling up behind a slow grab. Timer1.Enabled = True
        ' re-arms it only after the grab finishes.
        Timer1.Stop()
        Try
            If m_flgVideoOpened Then
                m_timer.Start()
                m_video.GrabImageSync(m_image)
                Dim dbl_time As Double = m_timer.Stop

                TextBoxTime.Text = dbl_time.ToString("0.000")
            End If

            Timer1.Enabled = True
        Catch ex As Exception
            ' Any grab failure leaves free-run mode and restores the buttons before showing the
            ' error.
            ButtonGrabContinue.Text = "Grab Continue"
            ButtonGrabOne.Enabled = True
            m_flgFreerun = False
            Timer1.Enabled = False

            intErr = m_video.ErrorCode
            MessageBox.Show("ErrorCode= " & intErr.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try
        End Try

        ' Runs on both the success path and the error path.
        CFviImageView1.Refresh()
    End Sub
    '-------------------------------------------------------
    '           パラメータ
    '-------------------------------------------------------
    '入力チャンネル
    Private Sub ComboBoxChannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxChannel.SelectedIndexChanged
        Try
            If m_flgVideoOpened Then
                ' Index 0–3 becomes channel 0–3.
                m_video.InputChannel = CUInt(ComboBoxChannel.SelectedIndex)
            End If
        Catch ex As Exception
            intErr = m_video.ErrorCode
            MessageBox.Show("ErrorCode= " & intErr.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try

        End Try
    End Sub
    'ビデオオフセット
    Private Sub NumericUpDownOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownOffset.ValueChanged
        Try
            If m_flgVideoOpened Then
                ' CInt rounds a fractional Decimal to the nearest integer, with halves going to
                ' even, so 2.5 gives 2.
                m_video.VideoOffset = CInt(NumericUpDownOffset.Value)
            End If
        Catch ex As Exception
            intErr = m_video.ErrorCode
            MessageBox.Show("ErrorCode= " & intErr.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Try

        End Try

    End Sub

    'Iniファイル再読み込み
    Private Sub ButtonReLoadIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReLoadIni.Click

        ' Free-run is stopped before fnSetIniFile closes and reopens the device, so no tick grabs
        ' in the middle of the reopen.
        If m_flgFreerun Then
            ButtonGrabContinue.Text = "Grab Continue"
            ButtonGrabOne.Enabled = True
            m_flgFreerun = False
            Timer1.Enabled = False
            Application.DoEvents()
        End If

        fnSetIniFile()

    End Sub

    '画像の保存
    Private Sub ButtonSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveImage.Click

        Dim sfd As New SaveFileDialog()
        ' The first filter entry combines every listed extension, so all supported image files
        ' show by default.
        sfd.Filter = "画像ファイル(*.bmp;*.dib;*.png;*.jpg;*.jpeg;*.tif;*.tiff;*.raw;*.pat)|*.bmp;*.dib;*.png;*.jpg;*.jpeg;*.tif;*.tiff;*.raw;*.pat"
        sfd.Filter += "|Bitmap ファイル (*.bmp;*.dib)|*.bmp;*.dib"
        sfd.Filter += "|Png ファイル (*.png)|*.png"
        sfd.Filter += "|Jpeg ファイル (*.jpg;*.jpeg)|*.jpg;*.jpeg"
        sfd.Filter += "|Tiff ファイル (*.tif;*.tiff)|*.tif;*.tiff"
        sfd.Filter += "|Raw ファイル (*.raw)|*.raw"
        sfd.Filter += "|すべてのファイル (*.*)|*.*"
        sfd.OverwritePrompt = True

        If sfd.ShowDialog(Me) <> DialogResult.OK Then
            Return
        End If

        Try
            ' Saves whatever image the view currently holds, which is m_image once Shown has run.
            FVIL.File.Function.SaveImageFile(sfd.FileName, CFviImageView1.Image)

        Catch ex As FVIL.CFviException
            Dim strMsg As String = String.Format("ライブラリが例外を発行しました。code={0} func={1}", ex.ErrorCode, ex.Function)
            Select Case ex.ErrorCode
                ' For library error codes 12 and 21 the message adds that the image object is
                ' unsupported and suggests saving in Raw format.
                Case 12, _
                     21
                    strMsg += vbCrLf & "サポートされていない画像オブジェクトです。"
                    strMsg += vbCrLf & "Raw 形式で保存してください。"
            End Select
            System.Windows.Forms.MessageBox.Show(strMsg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    '=========================================================
    '　　　　　倍率１
    '=========================================================
    Private Sub ButtonMag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMag1.Click
        CFviImageView1.Display.Magnification = 1.0
        CFviImageView1.Refresh()
    End Sub
    '=========================================================
    '　　　　　フィットボタン
    '=========================================================
    Private Sub ButtonFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFit.Click
        CFviImageView1.FitImageSize()
        CFviImageView1.Refresh()
    End Sub
    '=========================================================
    '　　　　　＋ボタン
    '=========================================================
    Private Sub ButtonPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlus.Click
        Dim dblMag As Double
        dblMag = CFviImageView1.Display.Magnification
        ' Steps by 0.5 with no upper limit, for example 1.0 becomes 1.5.
        dblMag += 0.5
        CFviImageView1.Display.Magnification = dblMag
        CFviImageView1.Refresh()
    End Sub
    '=========================================================
    '　　　　　－ボタン
    '=========================================================
    Private Sub ButtonMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinus.Click
        Dim dblMag As Double
        dblMag = CFviImageView1.Display.Magnification
        dblMag -= 0.5
        ' Keeps the magnification positive: 0.5 minus 0.5 gives 0.0, which becomes 0.1, and 0.1
        ' minus 0.5 also ends at 0.1.
        If dblMag <= 0.0 Then dblMag = 0.1
        CFviImageView1.Display.Magnification = dblMag
        CFviImageView1.Refresh()
    End Sub


    '-------------------------------------------------------
    '       Ｘスコープ
    '-------------------------------------------------------
    Private Sub CheckBoxAScope_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAscope.CheckedChanged
        ' CheckState is converted to Boolean, so an Indeterminate state also turns the overlay on.
        If CheckBoxAscope.CheckState Then
            CFviImageView1.Display.OverlayAscope.Enable = True
            CFviImageView1.Display.OverlayAscope.Active = True
        Else
            CFviImageView1.Display.OverlayAscope.Enable = False
            CFviImageView1.Display.OverlayAscope.Active = False
        End If
        CFviImageView1.Refresh()
    End Sub

End Class
