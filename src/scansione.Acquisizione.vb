Option Explicit On
Option Strict Off

Imports System.Runtime.InteropServices

Partial Public Class scansione
	Inherits System.Windows.Forms.Form

	Private WithEvents saturafoto As System.Windows.Forms.TrackBar
	Private WithEvents HueFoto As System.Windows.Forms.TrackBar
	Private WithEvents lumFoto As System.Windows.Forms.TrackBar
	Private WithEvents LumFirma As System.Windows.Forms.TrackBar
	Private WithEvents ContrFirma As System.Windows.Forms.TrackBar
	Private WithEvents contrFoto As System.Windows.Forms.TrackBar
	Private WithEvents GammaFirma As System.Windows.Forms.TrackBar
	Private WithEvents GammaFoto As System.Windows.Forms.TrackBar
	Private WithEvents saturaFirma As System.Windows.Forms.TrackBar
	Private WithEvents HueFirma As System.Windows.Forms.TrackBar

	' MODIFICHE----------------------------------

	' ------------------------------------------

	Protected Overrides Sub WndProc(ByRef m As Message)
		Dim intValue As Integer

		If m.Msg = WM_SYSCOMMAND Then
			' The low four bits of WParam are used internally by the system, so they are masked
			' off before comparing with the SC_ codes.
			intValue = m.WParam.ToInt32 And &HFFF0

			If intValue = SC_MINIMIZE Then
				' MINIMIZE BUTTON WAS PRESSED

				For Each Frm As Form In Application.OpenForms
					' Minimize hides every other open form, matched by Name; the minimize itself
					' still reaches the base handler.
					If Not Frm.Name = Me.Name Then Frm.Visible = False
				Next
			End If

			' Close disposes this form and ends the process, so base processing is never reached
			' for it.
			If intValue = SC_CLOSE Then
				' CLOSE BUTTON WAS PRESSED

				' Do not use Me.Close. It will raise again WM_SYSCOMMAND event
				Me.Dispose()

				' After disposing all forms, this will End the application.
				End
			End If
		End If
		MyBase.WndProc(m)
	End Sub


#Region " Creazione file temporaneo "

	'Function for creating a temporary file:
	Public Function CreateTemporaryFile(Optional ByVal PrefixStr As String = "sca") As String
		Dim str As String
		str = System.IO.Path.GetTempFileName
		Dim X As New IO.FileStream(str, IO.FileMode.Create)
		X.Close()
		Return str
	End Function

#End Region

	Public Function FileExist(ByVal FileName As String) As Boolean
		Dim fso As Object = CreateObject("Scripting.FileSystemObject")
		FileExist = fso.FileExists(FileName)
	End Function

	Private Sub ScansImage_Click(sender As Object, e As EventArgs) Handles ScansImage.Click

		' From here on any error jumps to L0, which shows the message and re-enables the controls.
		On Error GoTo L0

		ScansImage.Enabled = False
		Me.ATTESA.BringToFront()
		Me.Label4.Text = "ATTENDERE LA FINE DELL'ACQUISIZIONE"
		Me.ATTESA.Visible = True
		Windows.Forms.Application.DoEvents()

		Dim Temporaneo As String = CreateTemporaryFile()
		Dim TemporaneoJ As String = CreateTemporaryFile()
		' GetTempFileName returns a name ending in ".tmp", so dropping the last three characters
		' swaps the extension, e.g. "tmp1A2B.tmp" becomes "tmp1A2B.bmp".
		Dim Foto As String = Temporaneo.Substring(0, Temporaneo.Length - 3) & "bmp"
		Dim FotoJ As String = TemporaneoJ.Substring(0, TemporaneoJ.Length - 3) & "jpg"  ' Modificare "jpg" con l'estensione da utilizzare in seguito
		If FileExist(Foto) Then IO.File.Delete(Foto)
		If FileExist(FotoJ) Then IO.File.Delete(FotoJ)
		Windows.Forms.Application.DoEvents()

		Dim RetValue As Integer

		' Temporaneo
		Temporaneo = Temporaneo.Substring(0, Len(Temporaneo) - 4) : Temporaneo = Temporaneo & ".bmp"		' Modificare "bmp" con l'estensione da utilizzare in seguito

		TemporaneoJ = TemporaneoJ.Substring(0, Len(TemporaneoJ) - 4) : TemporaneoJ = TemporaneoJ & ".jpg"		' Modificare "jpg" con l'estensione da utilizzare in seguito

		' Without a default source the preview and the stored ratios keep their previous values.
		If EZTwain.OpenDefaultSource Then
			RetValue = EZTwain.AcquireToFilename(Me.Handle, Temporaneo)
			' This local exists only inside the If block; after End If, immagine again refers to
			' the preview PictureBox used for sizing below. A failed acquisition leaves no file to
			' load, and its code is shown below.
			If RetValue = 0 Then
				Dim immagine As Image = Image.FromFile(Temporaneo)

				immagine.Save(TemporaneoJ, System.Drawing.Imaging.ImageFormat.Jpeg)
				immagine.Dispose()
			End If
		Else
			ScansImage.Enabled = True
			Me.ATTESA.Visible = False
			Me.base.Enabled = True

			Exit Sub
		End If

		ScansImage.Enabled = True
		Me.ATTESA.Visible = False
		Me.base.Enabled = True
		' 0 se tutto ok

		' Visualizzare un messaggio su errori
		If RetValue <> 0 Then
			' Every nonzero code leaves before the preview loads; for -1 the scanner library shows
			' its own message.
			Select Case RetValue
				Case -1
					' ScanImage gestisce da solo i messaggi verso l'utente
					Exit Sub
				Case -2
					MsgBox("Impossibile accedere al file immagine appena creato.")
					Exit Sub
				Case -3
					MsgBox("L'immagine creata non è valida o incompatibile.")
					Exit Sub
				Case -4
					MsgBox("Impossibile effettuare la scrittura del file immagine.")
					Exit Sub
				Case Else
					Exit Sub
			End Select
		End If


		' Caricare immagine
		originale.Load(TemporaneoJ)

		' Visualizzare immagine in immagine 
		picDest.Load(TemporaneoJ)
		ScansImage.Enabled = True

		Dim Img1 As Bitmap = originale.Image

		Dim ratioX As Double = immagine.Size.Width / Img1.Width
		Dim ratioY As Double = immagine.Size.Height / Img1.Height
		' Taking the smaller ratio keeps the aspect and fits both sides, e.g. box 300x400 and scan
		' 2480x3508 give 0.114 and a 283x400 preview.
		Dim ratio As Double = Math.Min(ratioX, ratioY)

		Dim newSize As New Size(CInt(Img1.Width * ratio), CInt(Img1.Height * ratio))

		Dim bmp As New Bitmap(Img1, newSize)

		If Not immagine.Image Is Nothing Then immagine.Image.Dispose()
		immagine.Image = bmp
		proporw = bmp.Width

		proporh = bmp.Height
		' cofw scales the preview bitmap up to picDest along picDest's longer side, e.g. picDest
		' 600x800 with proporh 400 gives 2.0.
		If picDest.Height > picDest.Width Then
			cofw = picDest.Height / proporh
		End If
		If picDest.Height < picDest.Width Then
			cofw = picDest.Width / proporw
		End If
		If picDest.Height = picDest.Width Then
			cofw = picDest.Height / proporw
		End If

		Exit Sub
L0:
		MsgBox(Err.Description)
		ScansImage.Enabled = True
		Me.ATTESA.Visible = False
		Me.base.Enabled = True

	End Sub

	Private Sub scansione_Load(sender As Object, e As EventArgs) Handles MyBase.Load

		' With Resume Next a failing step is skipped silently, e.g. an index out of range on a
		' combo.
		On Error Resume Next


		''definisci rectangle
		ReDim DragRect(2)
		DragRect(2) = New myRect(New RectangleF(62, 80, 100, 100), Color.Red, True)

		DragRect(1) = New myRect(New RectangleF(62, 80, 100, 120), Color.Red, True)
		DragRect(0) = New myRect(New RectangleF(50, 280, 135, 27), Color.Red, True)

		' DragRect(2) starts hidden; only 0 and 1 are shown at load.
		DragRect(2).RectIsVisible = False

		inclinazione = 0
		midratio = 0.5

		' RISDPI must hold at least three items.
		RISDPI.SelectedIndex = 2
		QUALITA.SelectedIndex = 0
		PAT.Checked = True


	End Sub

	''' <summary>
	''' Only slot 4, the bottom-right handle, is filled, so Adornments must already hold at least
	''' five entries; a 100x120 rectangle at (62,80) gives (153,191,8,8).
	''' </summary>
	Private Sub CalcAdornments(ByVal rettangolo As RectangleF)
		' compute the resize adornment of the currently active rectangle
		Adornments(4) = New RectangleF(rettangolo.X + rettangolo.Width - 9, rettangolo.Y + rettangolo.Height - 9, 8, 8)
	End Sub

	''' <summary>
	''' Handles 0 to 7 share cursors by axis, and 4 matches the handle from CalcAdornments; -1 means
	''' no handle, and any other value leaves the cursor unchanged.
	''' </summary>
	Private Sub SetAdornmentCursor()
		Select Case ActiveAdornment
			Case -1 : Me.Cursor = Cursors.Default
			Case 0 : Me.Cursor = Cursors.SizeNWSE
			Case 1 : Me.Cursor = Cursors.SizeNS
			Case 2 : Me.Cursor = Cursors.SizeNESW
			Case 3 : Me.Cursor = Cursors.SizeWE
			Case 4 : Me.Cursor = Cursors.SizeNWSE
			Case 5 : Me.Cursor = Cursors.SizeNS
			Case 6 : Me.Cursor = Cursors.SizeNESW
			Case 7 : Me.Cursor = Cursors.SizeWE
		End Select
	End Sub

	' Mono non adatta alla loro immagine i PictureBox AutoSize nascosti, come fa Windows: qui
	' picDest e originale prendono la misura dell'immagine, che cofw e le inclinazioni leggono.
	Private Sub scansione_Layout(sender As Object, e As LayoutEventArgs) Handles MyBase.Layout, base.Layout
		For Each pb As PictureBox In {picDest, originale}
			If Not pb.Image Is Nothing Then pb.Size = pb.Image.Size
		Next
	End Sub

#Region " imp rettangolo z "


	Private Sub immagine_MouseDown(sender As Object, e As MouseEventArgs) Handles immagine.MouseDown

		On Error Resume Next

		' MousePremuto is set for any button; the drag and resize flags only for the left one.
		MousePremuto = True
		If e.Button = Windows.Forms.MouseButtons.Left Then
			' A handle under the mouse takes precedence, so resizing wins over dragging.
			If MouseInRect And ActiveAdornment = -1 Then
				RectDragging = True
			ElseIf ActiveAdornment <> -1 Then
				RectResizing = True
			End If

			MousePos = New Point(e.X, e.Y)
			MousePos = Me.PointToScreen(MousePos)
		End If
	End Sub

#End Region
End Class
