' Shows a live preview from the first video input device, lets the user keep the current frame as
' a JPEG in the temp folder, and passes that path and image to frmClientes. Load starts the
' camera. Its frames arrive on the capture thread and are handed to the UI thread for display.
' Closing stops the camera and waits for it.
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Imaging
Imports AForge.Video
Imports AForge.Video.DirectShow

Public Class frmFoto

	''' <summary>
	''' Created in Load and cleared in Closing, so it is Nothing when no camera was found.
	''' </summary>
	Private videoSource As VideoCaptureDevice
	Private videoDevices As FilterInfoCollection
	Private capturedImage As Bitmap

	Private Sub frmFoto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		ConfigForm(Me)
		picCaptura.SizeMode = PictureBoxSizeMode.StretchImage

		videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)
		' With no camera the form still opens, but picCaptura.Image stays Nothing, so Salvar does
		' nothing.
		If videoDevices.Count = 0 Then Return

		If videoSource IsNot Nothing AndAlso videoSource.IsRunning Then
			videoSource.SignalToStop()
			videoSource = Nothing
		End If

		' Only the first device in the enumeration is used; there is no device choice.
		videoSource = New VideoCaptureDevice(videoDevices(0).MonikerString)
		AddHandler videoSource.NewFrame, AddressOf VideoSource_NewFrame
		videoSource.Start()
	End Sub

	Private Sub VideoSource_NewFrame(sender As Object, eventArgs As NewFrameEventArgs)
		' The event's frame belongs to the capture thread and is only valid during this handler. A
		' copy is therefore made before it is queued to the UI thread.
		Dim capturedImage As Bitmap = CType(eventArgs.Frame.Clone(), Bitmap)
		If picCaptura.InvokeRequired Then
			' BeginInvoke queues the update without blocking the capture thread while the UI
			' thread is busy.
			picCaptura.BeginInvoke(New Action(Sub() MostrarFrame(capturedImage)))
		Else
			MostrarFrame(capturedImage)
		End If

	End Sub

	''' <summary>
	''' The new frame is assigned before the old one is disposed, so the control never paints a
	''' disposed bitmap.
	''' </summary>
	Private Sub MostrarFrame(bmp As Bitmap)
		Dim anterior As Image = picCaptura.Image
		picCaptura.Image = bmp
		If anterior IsNot Nothing Then
			anterior.Dispose()
		End If
	End Sub

	Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
		If picCaptura.Image IsNot Nothing Then
			' Clonar a imagem da captura para picFoto01
			picFoto01.Image = CType(picCaptura.Image.Clone(), Bitmap)

			' Salvar a imagem como .jpg em um arquivo temporário
			Dim tempFileName As String = Guid.NewGuid().ToString() & ".jpg"
			Dim tempFilePath As String = Path.GetTempPath()
			Dim tempFileFullPath As String = Path.Combine(tempFilePath, tempFileName)

			' The file name is a new GUID, for example <temp>\<guid>.jpg, so repeated saves never
			' overwrite each other.
			picFoto01.Image.Save(tempFileFullPath, System.Drawing.Imaging.ImageFormat.Jpeg)

			' Armazenar o caminho do arquivo no txtFoto01
			txtFoto01.Text = tempFileFullPath

			frmClientes.txtFoto01.Text = txtFoto01.Text
			' frmClientes receives this same Bitmap object, not a further copy.
			frmClientes.picFoto01.Image = picFoto01.Image
			Me.Close()
		End If
	End Sub

	Private Sub btnDescartar_Click(sender As Object, e As EventArgs) Handles btnDescartar.Click
		If picCaptura.Image IsNot Nothing Then
			picCaptura.Image.Dispose()
			picCaptura.Image = Nothing
		End If
		Me.Close()
	End Sub

	Private Sub frmFoto_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
		' SignalToStop asks the camera to stop; WaitForStop waits for it, so no frame arrives after closing.
		If videoSource IsNot Nothing AndAlso videoSource.IsRunning Then
			RemoveHandler videoSource.NewFrame, AddressOf VideoSource_NewFrame
			videoSource.SignalToStop()
			videoSource.WaitForStop()
			videoSource = Nothing
		End If
	End Sub
End Class
