' One test a job of the program, through the form and iCam as the program joins them, on the
' camera stand-in of stubs/ (its devices are named by PROCAM_STUB_CAMERAS).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance for each test, so the constructor and Dispose wrap every test with a
''' fresh folder and a reset device list.
''' </summary>
Public Class JobTests
	Implements IDisposable

	''' <summary>
	''' The GUID in "N" format gives 32 hex digits without hyphens, so each instance writes to its
	''' own folder.
	''' </summary>
	Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "procam-" & Guid.NewGuid().ToString("N"))

	Public Sub New()
		Directory.CreateDirectory(Folder)
		' The stub reads its devices from this semicolon-separated list, giving two named cameras.
		Environment.SetEnvironmentVariable("PROCAM_STUB_CAMERAS", "Cam A;Cam B")
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		' Cleared so that a test that narrowed the list, such as to ";", leaves nothing behind for
		' the next one.
		Environment.SetEnvironmentVariable("PROCAM_STUB_CAMERAS", Nothing)
		Directory.Delete(Folder, True)
	End Sub

	Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
		' Searches nested containers too; if no control has the name, indexing the empty result
		' throws, and a control of another type fails the cast.
		Return CType(form.Controls.Find(name, True)(0), T)
	End Function

	<Fact>
	Public Sub StartShowsTheWindowAndListsTheDevices()
		Using form As New ProCam()
			form.Show()
			Assert.Equal({"WebCam", "Frame"}, Find(Of TabControl)(form, "tabControl1").TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
			Assert.Equal("lblInfo", Find(Of Label)(form, "lblInfo").Text)
			Dim devices = Find(Of ListBox)(form, "lstDevices")
			Assert.Equal({"Cam A", "Cam B"}, devices.Items.Cast(Of String))
			Assert.Equal(0, devices.SelectedIndex)
			Assert.True(Find(Of Button)(form, "buttonStart").Enabled)
		End Using
		' With ";" the form lists only its placeholder entry and disables Start.
		Environment.SetEnvironmentVariable("PROCAM_STUB_CAMERAS", ";")
		Using form As New ProCam()
			form.Show()
			Assert.Equal({"Nessun device trovato"}, Find(Of ListBox)(form, "lstDevices").Items.Cast(Of String))
			Assert.False(Find(Of Button)(form, "buttonStart").Enabled)
		End Using
	End Sub

	<Fact>
	Public Sub StartStopAndResetTheCamera()
		Dim cam As New iCam()
		cam.initCam(0, "0")
		Assert.True(cam.iRunning)
		' A second start while running reports that the camera is already started instead of
		' restarting it.
		cam.initCam(0, "0")
		Assert.Equal("WebCam già avviata", cam.StatusString)
		cam.CloseCam()
		Assert.False(cam.iRunning)
		Assert.Equal("WebCam chiusa", cam.StatusString)
		cam.initCam(0, "0")
		cam.resetCam()
		Assert.False(cam.iRunning)
		Assert.Equal("WebCam resettata", cam.StatusString)
		' The same object now fails to set up, so the device list is read at each initCam call,
		' not at construction.
		Environment.SetEnvironmentVariable("PROCAM_STUB_CAMERAS", ";")
		cam.initCam(0, "0")
		Assert.False(cam.iRunning)
		Assert.Equal("Errore nel set-up della WebCam", cam.StatusString)
		' "Avvia" connects the device chosen in the list: with Cam B chosen and then unplugged, it
		' must not start Cam A.
		Environment.SetEnvironmentVariable("PROCAM_STUB_CAMERAS", "Cam A;Cam B")
		Using form As New ProCam()
			form.Show()
			Find(Of ListBox)(form, "lstDevices").SelectedIndex = 1
			' Unplugging Cam B after choosing it leaves index 1 pointing past the list.
			Environment.SetEnvironmentVariable("PROCAM_STUB_CAMERAS", "Cam A")
			form.buttonStartClick(Nothing, EventArgs.Empty)
			' The status strip is written on the timer tick, so the tick is run by hand before
			' reading it.
			form.Timer1Tick(Nothing, EventArgs.Empty)
			Assert.Equal("Errore nel set-up della WebCam", Find(Of StatusStrip)(form, "statusStrip1").Items(0).Text)
		End Using
	End Sub

	<Fact>
	Public Sub GrabsAFrameToABitmap()
		Dim shot = Path.Combine(Folder, "frame.bmp")
		Dim cam As New iCam()
		cam.initCam(0, "0")
		cam.SaveFrame(shot)
		Using frame As New Bitmap(shot)
			Assert.True(frame.Width > 0)
		End Using
	End Sub

	<Fact>
	Public Sub RecordsAVideoAtTheFrameRateSet()
		Dim video = Path.Combine(Folder, "clip.avi")
		Using form As New ProCam()
			form.Show()
			Find(Of TextBox)(form, "txtFPS").Text = "25"
			form.ButtonFPSClick(Nothing, EventArgs.Empty)
			form.ButtonPlayClick(Nothing, EventArgs.Empty)
			form.Timer1Tick(Nothing, EventArgs.Empty)
			Assert.Equal("Video in registrazione...", Find(Of StatusStrip)(form, "statusStrip1").Items(0).Text)
			Find(Of TextBox)(form, "txtVideo").Text = video
			form.ButtonStopVideoClick(Nothing, EventArgs.Empty)
			form.Timer1Tick(Nothing, EventArgs.Empty)
			Assert.Equal("Attuali FPS : 25", Find(Of Label)(form, "lblNowFPS").Text)
		End Using
		Dim header = File.ReadAllBytes(video)
		Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(header, 0, 4))
		' Offset 32 is the first field of the AVI main header, after 12 bytes of RIFF header, 12
		' of the hdrl list and 8 of the avih chunk header; 1,000,000 / 25 = 40000.
		Assert.Equal(40000, BitConverter.ToInt32(header, 32)) ' microseconds a frame, from the preview rate
	End Sub

	<Fact>
	Public Sub AWrongFrameRateIsRefused()
		Dim cam As New iCam()
		cam.setFrameRate(0)
		Assert.Equal("Valore FPS errato!", cam.StatusString)
		' The refused 0 leaves the rate at 67 rather than storing it.
		Assert.Equal(67, cam.FPS())
	End Sub

	<Fact>
	Public Sub ConvertsABitmapAndOpensItsFolder()
		Dim source = Path.Combine(Folder, "shot.bmp")
		Using picture As New Bitmap(4, 4)
			picture.Save(source, Imaging.ImageFormat.Bmp)
		End Using
		Using form As New ProCam()
			form.Show()
			Find(Of TextBox)(form, "txtConvert").Text = source
			Find(Of ListBox)(form, "lstConvert").SelectedIndex = 1
			form.ButtonConvertClick(Nothing, EventArgs.Empty)
			' The converted file keeps the source's base name and takes "Png" as the extension, in
			' that casing.
			Using converted = Image.FromFile(Path.Combine(Folder, "shot.Png"))
				Assert.Equal(Imaging.ImageFormat.Png, converted.RawFormat)
			End Using
			form.ButtonOpenNewFileClick(Nothing, EventArgs.Empty)
		End Using
		Dim cam As New iCam()
		' A missing source returns False and sets the failure status instead of throwing.
		Assert.False(cam.ConvertBMP(Path.Combine(Folder, "missing.bmp"), Imaging.ImageFormat.Png))
		Assert.Equal("Conversione fallita.", cam.StatusString)
	End Sub
End Class
