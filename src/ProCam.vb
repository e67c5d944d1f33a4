' Builds a webcam window on Windows Forms around one shared iCam instance, which every handler
' drives with the preview control's handle and the selected list index. On load, the driver list
' is filled and then checked, which selects the first device and turns the buttons on. Start,
' stop, reset, frame-rate and record buttons forward to the camera. Grabbing a frame depends on a
' save path chosen beforehand, tracked by IsSaved. A separate panel converts a chosen file to
' JPEG, PNG or GIF and opens the output folder.
Imports System.Drawing.Imaging
Imports System.IO

Public Partial Class ProCam

	''' <summary>
	''' Holds the device as its list index in text form, so index 2 becomes "2"; it is rebuilt
	''' before every initCam call.
	''' </summary>
	Private iDevice As String = Nothing
	Private WebCam As New iCam()
	''' <summary>
	''' Turns True only after a save dialog is confirmed, and from then on each grab writes to the
	''' path in txtFileName without asking.
	''' </summary>
	Private IsSaved As Boolean

	Public Sub New()
		InitializeComponent()
	End Sub
	
	Sub ProCamLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LoadDeviceList()
		CheckDeviceList()
	End Sub
	''' <summary>
	''' Asks for driver descriptions at indices 0, 1, 2 and so on, and stops at the first index
	''' whose call returns False, so any later drivers are never listed.
	''' </summary>
	Public Sub LoadDeviceList()
		Dim i As Integer = 0
		Dim bReturn As Boolean
		
		Do
			' Both buffers are 100 characters to match the lengths passed below, and they are made
			' anew for every index, since Mono hands a buffer back cut to the name written in it.
			Dim strName As String = Space(100)
			Dim strVer As String = Space(100)
			' If indices 0 and 1 succeed and index 2 fails, two trimmed names are added and the
			' loop ends.
			bReturn = iCam.capGetDriverDescriptionA(CShort(i), strName, 100, strVer, 100)
			If bReturn = True Then
				lstDevices.Items.Add(strName.Trim())
			End If
			i = i + 1
		Loop Until bReturn = False
	End Sub
	
	''' <summary>
	''' With no drivers, the list only gets a placeholder row and no buttons are enabled here.
	''' </summary>
	Public Sub CheckDeviceList()
		If lstDevices.Items.Count > 0 Then
			lstDevices.SelectedIndex = 0
			EnableForm()
			' Stop is turned off again because EnableForm enabled it but nothing is capturing yet.
			buttonStop.Enabled = False
		Else
			lstDevices.Items.Add("Nessun device trovato")
		End If
	End Sub
	Public Sub EnableForm()
		txtFileName.Enabled = True
		buttonSave.Enabled = True
		buttonGrab.Enabled = True
		buttonStop.Enabled = True
		buttonStart.Enabled = True
		buttonRefresh.Enabled = True
	End Sub
	
	Sub buttonStartClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonStart.Click
		iDevice = lstDevices.SelectedIndex.ToString()
		WebCam.initCam(objPreview.Handle.ToInt32, iDevice)
		EnableForm()
	End Sub
	
	''' <summary>
	''' After closing, Start is the only camera button left enabled, while Save and the file box
	''' keep their state.
	''' </summary>
	Sub buttonStopClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonStop.Click
		WebCam.CloseCam()

		buttonStop.Enabled = False
		buttonStart.Enabled = True
		buttonGrab.Enabled = False
		buttonRefresh.Enabled = False
	End Sub
	
	Sub buttonSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSave.Click
		If sfdImage.ShowDialog() = Windows.Forms.DialogResult.OK Then
			txtFileName.Text = sfdImage.FileName
			IsSaved = True
		Else
			IsSaved = False
		End If
		
	End Sub
	
	''' <summary>
	''' Without a confirmed path, a Yes/No prompt appears. Only Yes followed by OK in the dialog
	''' records the path and grabs, so cancelling either step writes no frame.
	''' </summary>
	Sub buttonGrabClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonGrab.Click
		If IsSaved Then
			WebCam.SaveFrame(txtFileName.Text)
		Else
			If MessageBox.Show("Non hai salvato in nessuna directory.Vuoi salvare ora?", "ProCam", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
				If sfdImage.ShowDialog() = Windows.Forms.DialogResult.OK Then
					txtFileName.Text = sfdImage.FileName
					IsSaved = True
					WebCam.SaveFrame(txtFileName.Text)
				End If
			End If
		End If
	End Sub
	
	Sub LstDevicesDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		iDevice = lstDevices.SelectedIndex.ToString()
		WebCam.initCam(objPreview.Handle.ToInt32, iDevice)
		EnableForm()
	End Sub
	
	Sub ButtonRefreshClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		WebCam.resetCam()
	End Sub
	
	Sub SpegniWebCamToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		WebCam.CloseCam()
	End Sub
	
	Sub ResettaWebCamToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		WebCam.resetCam()
	End Sub
	
	''' <summary>
	''' Polls the camera's status text and current frame rate on each tick.
	''' </summary>
	Sub Timer1Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		lblStat.Text = WebCam.StatusString
		lblNowFPS.Text = "Attuali FPS : " & WebCam.FPS()
	End Sub
	
	''' <summary>
	''' Offers three output names built from the chosen file name without its extension, so shot.bmp
	''' gives shot.jpeg, shot.png and shot.gif. This order must match the indices tested in
	''' ButtonConvertClick.
	''' </summary>
	Sub ButtonOpenClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If ofdConvert.ShowDialog = Windows.Forms.DialogResult.OK Then
			txtConvert.Text = ofdConvert.FileName
			buttonConvert.Enabled = True
			lstConvert.Items.Clear()
			lstConvert.Items.Add(Path.GetFileNameWithoutExtension(txtConvert.Text) & ".jpeg")
			lstConvert.Items.Add(Path.GetFileNameWithoutExtension(txtConvert.Text) & ".png")
			lstConvert.Items.Add(Path.GetFileNameWithoutExtension(txtConvert.Text) & ".gif")
		End If
		
	End Sub
	
	Sub ButtonConvertClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' With no row selected the index is -1, so nothing is converted and the folder button
		' stays disabled.
		If lstConvert.SelectedIndex = 0 Then
			WebCam.ConvertBMP(txtConvert.Text, ImageFormat.Jpeg)
			buttonOpenNewFile.Enabled = True
		ElseIf lstConvert.SelectedIndex = 1 Then
			WebCam.ConvertBMP(txtConvert.Text, ImageFormat.Png)
			buttonOpenNewFile.Enabled = True
		ElseIf lstConvert.SelectedIndex = 2 Then
			WebCam.ConvertBMP(txtConvert.Text, ImageFormat.Gif)
			buttonOpenNewFile.Enabled = True
		End If
	End Sub
	
	Sub ButtonOpenNewFileClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Process.Start("explorer.exe", WebCam.PathString)
	End Sub
	
	Sub ProCamFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
		WebCam.CloseCam()
	End Sub
	
	Sub ProCamFormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
		WebCam.CloseCam()
	End Sub
	
	''' <summary>
	''' Play and StopVideo are always toggled in opposite directions, so only one of them can be
	''' clicked at a time.
	''' </summary>
	Sub ButtonPlayClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		buttonPlay.Enabled = False
		buttonStopVideo.Enabled = True
		WebCam.RecordVideo()
		
	End Sub
	
	Sub ButtonStopVideoClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		buttonStopVideo.Enabled = False
		buttonPlay.Enabled = True
		' The destination is whatever txtVideo holds, normally filled by ButtonFileNameVideoClick.
		WebCam.StopVideo(txtVideo.Text)
		
	End Sub
	
	Sub ButtonFileNameVideoClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If sfdImage.ShowDialog() = Windows.Forms.DialogResult.OK Then
			txtVideo.Text = sfdImage.FileName
			sfdImage.FileName = "" 'Svuoto la stringa del ShowDialog
		End If
		
	End Sub
	
	Sub ButtonFPSClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' Text that is not a number, such as "abc", makes CInt throw. The empty catch then skips
		' both the rate change and the camera restart.
		Try
			WebCam.setFrameRate(CInt(txtFPS.Text))
			'Restart della camera :
			iDevice = lstDevices.SelectedIndex.ToString()
			WebCam.initCam(objPreview.Handle.ToInt32, iDevice)
			EnableForm()
			
		Catch
			
		End Try
	End Sub
	
	Sub ButtonContactMeClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' Process.Start throws when no program handles mailto links, and the catch then shows the
		' address in a message box instead.
		Try
			Process.Start("mailto:autore@posta.example")
		Catch
			MessageBox.Show("Nessun server di posta trovato su questo computer.Contattami su autore@posta.example", "Errore Mail")
		End Try
	
	End Sub
	
	
End Class
