' Wraps a Video for Windows capture window, driven through SendMessage, to preview a webcam, save
' single frames, record video and convert saved bitmaps to other formats. initCam creates the
' child capture window and setCam connects the driver and starts preview. Every later call reuses
' the window handle in hHwnd and checks the shared iRunning flag. Results and errors are reported
' by overwriting StatusString rather than by throwing.
Imports System.Runtime.InteropServices
'iCam -> WebCam Interface
Public Class iCam

   ''' <summary>
   ''' Handle of the capture window that initCam creates; every SendMessage call in the class
   ''' targets it.
   ''' </summary>
   Private hHwnd As Int32 'window handler
   Private lwndC As Integer

   Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" _
   (ByVal hwnd As Integer, _
   ByVal wMsg As Integer, _
   ByVal wParam As Short, _
   ByVal lParam As String) As Integer

   Private Const WS_CHILD As Integer = &H40000000
   Private Const WS_VISIBLE As Integer = &H10000000
   Private Const SWP_NOMOVE As Short = &H2S
   Private Const SWP_NOZORDER As Short = &H4S

   Private Const WM_USER As Short = &H400S
   Private Const WM_CAP_DRIVER_CONNECT As Integer = WM_USER + 10
   Private Const WM_CAP_DRIVER_DISCONNECT As Integer = WM_USER + 11
   Private Const WM_CAP_SET_VIDEOFORMAT As Integer = WM_USER + 45
   Private Const WM_CAP_SET_PREVIEW As Integer = WM_USER + 50
   Private Const WM_CAP_SET_PREVIEWRATE As Integer = WM_USER + 52
   Private Declare Function capCreateCaptureWindowA Lib "avicap32.dll" ( _
      ByVal lpszWindowName As String, ByVal dwStyle As Int32, _
      ByVal x As Int32, ByVal y As Int32, ByVal nWidth As Int32, _
      ByVal nHeight As Short, ByVal hWndParent As Int32, _
      ByVal nID As Int32) As Int32

   Public Declare Function capGetDriverDescriptionA Lib "avicap32.dll" ( _
      ByVal wDriver As Int16, ByVal lpszName As String, _
      ByVal cbName As Int32, ByVal lpszVer As String, _
      ByVal cbVer As Int32) As Boolean

   Private iDevice As String 'Webcam index in the device list
   Public StatusString As String
   Public iRunning As Boolean = False 'is webcam running ?
   ''' <summary>
   ''' Holds milliseconds per frame, not frames per second: the default 15 ms means about 67 fps,
   ''' and setFrameRate and FPS convert to and from this.
   ''' </summary>
   Private CamFrameRate As Int32 = 15
   Private OutputHeight As Int32 = 760
   Private OutputWidth As Int32 = 1024
   Private Const WM_CAP_START As Long = WM_USER
   Private Const WM_CAP_STOP As Long = WM_CAP_START + 68
   Private Const WM_CAP_GET_FRAME As Long = WM_USER + 60
   Private Const WM_CAP_COPY As Long = WM_USER + 30
   Private Const WM_CAP_SEQUENCE As Long = WM_USER + 62
   Private Const WM_CAP_SET_SEQUENCE_SETUP As Long = WM_USER + 64
   'file capture messages
   Private Const WM_CAP_FILE_SET_CAPTURE_FILEA As Long = WM_USER + 20
   Private Const WM_CAP_FILE_SAVEAS As Long = WM_USER + 23
   Private Const WM_CAP_FILE_SAVEDIB As Integer = WM_USER + 25

   Public PathString As String

   Public Sub resetCam()
      If (iRunning) Then
         CloseCam()
         ' Lets pending window messages be processed after the driver disconnect, before the
         ' camera is reported as reset.
         Application.DoEvents()
         StatusString = "WebCam resettata"
      End If
   End Sub

   Public Sub initCam(ByVal parentH As Integer, ByVal currentDevice As String)
      If (Not iRunning) Then
         iDevice = currentDevice
         ' The device string doubles as the window title. The window is a visible child of parentH
         ' at 0,0, sized OutputWidth by OutputHeight.
         hHwnd = capCreateCaptureWindowA(
            currentDevice, (WS_VISIBLE Or WS_CHILD), 0, 0, OutputWidth, OutputHeight, parentH, 0)
         If Not setCam() Then
            StatusString = "Errore nel set-up della WebCam"

         End If

      Else
         StatusString = "WebCam già avviata"
      End If
   End Sub


   ''' <summary>
   ''' Example: iRate 15 stores CInt(1000 / 15) = 67 ms. iRate 0 gives an infinite Double, so CInt
   ''' throws and the catch reports the error. The reset only closes a running camera, so the new
   ''' rate is applied at the next initCam.
   ''' </summary>
   Public Sub setFrameRate(ByVal iRate As Long)
      Try
         CamFrameRate = CInt(1000 / iRate)
         Me.resetCam()
      Catch
         StatusString = "Valore FPS errato!"

      End Try
   End Sub


   Private Function setCam() As Boolean
      Try
         ' iDevice is converted to Short as the driver index in wParam, so a non-numeric string
         ' throws and lands in the catch. Only a result of 1 counts as connected.
         If (SendMessage(hHwnd, WM_CAP_DRIVER_CONNECT, iDevice, 0) = 1) Then
              ' The preview rate message takes milliseconds between frames, which is why
              ' CamFrameRate keeps that unit.
              SendMessage(hHwnd, WM_CAP_SET_PREVIEWRATE, CamFrameRate, 0)
              SendMessage(hHwnd, WM_CAP_SET_PREVIEW, 1, 0)
            iRunning = True
            Return True
         Else
            iRunning = False
            Return False
         End If
      Catch
         StatusString = "Errore impostazioni WebCam"
         Return False
      End Try
   End Function

   Public Sub CloseCam()
      Try
         If iRunning Then
               ' iRunning is cleared after the disconnect, so initCam can run again on the same
               ' instance.
               SendMessage(hHwnd, WM_CAP_DRIVER_DISCONNECT, 0, 0)
            iRunning = False
            StatusString = "WebCam chiusa"
         End If
      Catch
         StatusString = "Errore nella chiusura della WebCam"
      End Try
   End Sub

   Public Function FPS() As Integer
      Try
         ' Converts milliseconds back to frames per second, e.g. 67 ms gives CInt(14.93) = 15.
         ' Zero ms throws on CInt and returns 0.
         Return CInt(1000 / CamFrameRate)
      Catch
         Return 0
      End Try
   End Function

   Public Sub SaveFrame(ByVal FileName As String)
      Try
         ' Writes the current frame as a DIB bitmap to FileName; a result of 1 means success.
         If SendMessage(hHwnd, WM_CAP_FILE_SAVEDIB, 0, FileName) = 1 Then
            StatusString = "Frame salvato con successo in " & FileName
         Else
            StatusString = "Errore nel salvataggio del File"
         End If
      Catch
         StatusString = "Errore nel salvataggio del File"
      End Try

   End Sub

   Private Temp As Image
   ''' <summary>
   ''' Saves a copy beside the source, keeping the base name and using the format name as extension.
   ''' For example, C:\a\f.bmp with ImageFormat.Png becomes C:\a\f.Png. The Using block releases the
   ''' source bitmap even when returning early.
   ''' </summary>
   Public Function ConvertBMP(ByVal BMPFullPath As String, ByVal imgFormat As System.Drawing.Imaging.ImageFormat) As Boolean

      Try
         Using bmp As New Bitmap(BMPFullPath)
            Dim strFilePath = System.IO.Path.GetDirectoryName(BMPFullPath)
            strFilePath = System.IO.Path.Combine(strFilePath, System.IO.Path.GetFileNameWithoutExtension(BMPFullPath))
            strFilePath = strFilePath & "." & imgFormat.ToString
            bmp.Save(strFilePath, imgFormat)
            StatusString = "Conversione effettuata con successo in " & strFilePath
            ' Remembers only the output folder, not the full file name.
            Me.PathString = IO.Path.GetDirectoryName(strFilePath)
            Return True
         End Using
      Catch
         StatusString = "Conversione fallita."
         Return False
      End Try
   End Function

   Public Sub StopVideo(ByVal FileName As String)
      Try
         If iRunning Then
            ' Copies the recorded capture file to FileName; nothing happens when the camera is not
            ' running.
            If SendMessage(hHwnd, WM_CAP_FILE_SAVEAS, 0, FileName) = 1 Then
               StatusString = "Video fermato e salvato in " & FileName
            Else
               StatusString = "Impossibile salvare il Video"
            End If
         End If
      Catch
         StatusString = "Impossibile salvare il Video"
      End Try
   End Sub

   Public Sub RecordVideo()
      Try
         If iRunning Then
            ' Starts streaming capture into the driver's capture file; StopVideo later saves that
            ' file under a chosen name.
            SendMessage(hHwnd, WM_CAP_SEQUENCE, 0, 0)
            StatusString = "Video in registrazione..."
         End If
      Catch
         StatusString = "Impossibile registrare il video!"
      End Try
   End Sub

   Private Declare Function BitBlt Lib "GDI32.DLL" ( _
      ByVal hdcDest As IntPtr, _
      ByVal nXDest As Int32, _
      ByVal nYDest As Int32, _
      ByVal nWidth As Int32, _
      ByVal nHeight As Int32, _
      ByVal hdcSrc As IntPtr, _
      ByVal nXSrc As Int32, _
      ByVal nYSrc As Int32, _
      ByVal dwRop As Int32) As Boolean

End Class
