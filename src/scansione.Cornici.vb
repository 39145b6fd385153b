' Lets the user place coloured crop frames over the scanned image shown in immagine and copies
' each frame's area of picDest.Image, scaled by cofw, into the signature, photo and CQC photo
' preview boxes while the frame is dragged or resized. MouseMove does the work: with no button
' held it picks the frame and handle under the cursor, and with the left button held it moves or
' resizes the frame in DragRect(indexRect) and recrops at once. MouseMove, MouseUp and Paint share
' the fields DragRect, indexRect, MousePos, Adornments, ActiveAdornment and MouseInRect, plus the
' RectDragging, RectResizing and MousePremuto flags. Paint draws every visible frame with its
' eight handles. SaveFoto exports the chosen photo as a JPEG under a fixed byte limit, and
' BtmSelectScan lets the user pick a TWAIN scanner source through EZTwain.
Option Explicit On

Imports Microsoft
Imports System.Runtime.InteropServices
Imports ENTWAIN
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Drawing.Imaging.PixelFormat
Imports System.Drawing

Partial Public Class scansione
    Inherits System.Windows.Forms.Form

    ' componenti per il ritaglio della firma

    Private Sub immagine_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles immagine.MouseMove
        ' With On Error Resume Next, a line that throws is skipped and the handler goes on with
        ' the next line, so a failed crop or draw never stops the handler partway.
        On Error Resume Next

        Dim indice As Integer = 0
        ' While no button is held, the first visible frame in DragRect that contains the pointer
        ' becomes indexRect, so where frames overlap the one with the lower index wins.
        If Not MousePremuto Then
            For Each Rect As myRect In DragRect
                If (Rect.Rettangolo.Contains(e.X, e.Y)) AndAlso Rect.RectIsVisible Then
                    indexRect = indice
                    Call SetAdornmentCursor()
                    Call CalcAdornments(Rect.Rettangolo)
                    immagine.Invalidate()
                    Exit For
                End If
                indice += 1
            Next
        End If

        ' The point is clamped to the picture box and then converted with the form's
        ' PointToScreen, and MousePos is stored the same way, so the two can be subtracted to get
        ' the movement.
        If e.Button = MouseButtons.Left Then
            Dim newPos As New Point(e.X, e.Y)
            newPos.X = Math.Max(0, Math.Min(newPos.X, Me.immagine.Width))
            newPos.Y = Math.Max(0, Math.Min(newPos.Y, Me.immagine.Height))

            newPos = PointToScreen(newPos)

            If RectDragging Then

                ' A move of 2 pixels or less on both axes is ignored and MousePos stays the same,
                ' so slow moves add up until one axis differs by 3 or more, e.g. three 1-pixel
                ' steps.
                If (Math.Abs(newPos.X - MousePos.X) > 2) Or (Math.Abs(newPos.Y - MousePos.Y) > 2) Then

                    Me.DragRect(indexRect).Rettangolo.Offset(newPos.X - MousePos.X, newPos.Y - MousePos.Y)

                    ' This keeps the frame inside the box with a 6-pixel margin on the right and
                    ' bottom; e.g. a box 600 wide and a frame 200 wide allow X only from 0 to 394.
                    Me.DragRect(indexRect).Rettangolo.X = Math.Max(0, Math.Min(Me.DragRect(indexRect).Rettangolo.X, Me.immagine.Width - 6 - Me.DragRect(indexRect).Rettangolo.Width))
                    Me.DragRect(indexRect).Rettangolo.Y = Math.Max(0, Math.Min(Me.DragRect(indexRect).Rettangolo.Y, Me.immagine.Height - 6 - Me.DragRect(indexRect).Rettangolo.Height))

                    ' MousePos becomes the new reference for the next delta and is clamped 6
                    ' pixels short of the edges, the same margin used for the frame.
                    MousePos = New Point(e.X, e.Y)
                    MousePos.X = Math.Max(0, Math.Min(MousePos.X, Me.immagine.Width - 6))
                    MousePos.Y = Math.Max(0, Math.Min(MousePos.Y, Me.immagine.Height - 6))
                    MousePos = PointToScreen(MousePos)

                    Call CalcAdornments(Me.DragRect(indexRect).Rettangolo)
                    immagine.Invalidate()
                    ' When cofw equals Nothing, the frame only moves on screen and no crop is
                    ' made; otherwise cofw converts display pixels into pixels of picDest.Image.
                    If cofw = Nothing Then
                    Else
                        If indexRect = 2 Then
                            ' The crop starts 3 display pixels inside the frame, the same width as
                            ' the frame's pen, and is 3 smaller on each axis; e.g. Left 100, Top
                            ' 50, Width 103, Height 123 with cofw 2 gives a crop at (206, 106)
                            ' sized 200 by 240.
                            rectopfo = (Me.DragRect(2).Rettangolo.Top + 3) * cofw
                            recleffo = (Me.DragRect(2).Rettangolo.Left + 3) * cofw
                            recwidfo = (Me.DragRect(2).Rettangolo.Width - 3) * cofw
                            recheifo = (Me.DragRect(2).Rettangolo.Height - 3) * cofw

                            ' One new bitmap per move receives the cropped area, drawn at its own
                            ' pixel size into a target of the same size.
                            Dim bmpCrop As New Bitmap(recwidfo, recheifo)
                            Dim gCrop As Graphics = Graphics.FromImage(bmpCrop)
                            Using gCrop
                                Dim CropArea As New Rectangle(recleffo, rectopfo, recwidfo, recheifo)
                                Dim destin As New Rectangle(0, 0, recwidfo, recheifo)
                                gCrop.DrawImage(picDest.Image, destin, CropArea, GraphicsUnit.Pixel)
                            End Using
                            ' The "si" text marks the CQC photo as taken; the signature and photo
                            ' flags are set the same way and read again in MouseUp.
                            cqcpresa.Text = "si"
                            If FOTOcqc.Image Is Nothing Then
                            Else : FOTOcqc.Image.Dispose()
                            End If
                            ' FOTOcqc and FotoCQC2 now hold the same bitmap object, so whichever
                            ' is replaced first on the next move disposes the image both of them
                            ' show.
                            FOTOcqc.Image = bmpCrop

                            If FotoCQC2.Image Is Nothing Then
                            Else : FotoCQC2.Image.Dispose()
                            End If
                            FotoCQC2.Image = bmpCrop
                        End If
                        If indexRect = 1 Then
                            rectopfo = (Me.DragRect(1).Rettangolo.Top + 3) * cofw
                            recleffo = (Me.DragRect(1).Rettangolo.Left + 3) * cofw
                            recwidfo = (Me.DragRect(1).Rettangolo.Width - 3) * cofw
                            recheifo = (Me.DragRect(1).Rettangolo.Height - 3) * cofw


                            Dim bmpCrop As New Bitmap(recwidfo, recheifo)
                            Dim gCrop As Graphics = Graphics.FromImage(bmpCrop)
                            Using gCrop
                                Dim CropArea As New Rectangle(recleffo, rectopfo, recwidfo, recheifo)
                                Dim destin As New Rectangle(0, 0, recwidfo, recheifo)
                                gCrop.DrawImage(picDest.Image, destin, CropArea, GraphicsUnit.Pixel)
                            End Using
                            fotopresa.Text = "si"
                            If foto.Image Is Nothing Then
                            Else : foto.Image.Dispose()
                            End If
                            ' foto, foto2 and fotoPrimaGomma all receive the one cropped bitmap.
                            foto.Image = bmpCrop
                            If foto2.Image Is Nothing Then
                            Else : foto2.Image.Dispose()
                            End If
                            foto2.Image = bmpCrop
                            If fotoPrimaGomma.Image Is Nothing Then
                            Else : fotoPrimaGomma.Image.Dispose()
                            End If
                            fotoPrimaGomma.Image = bmpCrop
                            ' mettidefault(1) runs only after the photo frame is dragged, not
                            ' after it is resized.
                            Call mettidefault(1)
                        End If
                        ' The signature frame uses its own fi variables, while frames 1 and 2
                        ' share the fo variables, so those keep the values of whichever of the two
                        ' was cropped last.
                        If indexRect = 0 Then
                            rectopfi = (Me.DragRect(0).Rettangolo.Top + 3) * cofw
                            recleffi = (Me.DragRect(0).Rettangolo.Left + 3) * cofw
                            recwidfi = (Me.DragRect(0).Rettangolo.Width - 3) * cofw
                            recheifi = (Me.DragRect(0).Rettangolo.Height - 3) * cofw

                            Dim bmpCrop As New Bitmap(recwidfi, recheifi)
                            Dim gCrop As Graphics = Graphics.FromImage(bmpCrop)
                            Using gCrop
                                Dim CropArea As New Rectangle(recleffi, rectopfi, recwidfi, recheifi)
                                Dim destin As New Rectangle(0, 0, recwidfi, recheifi)
                                gCrop.DrawImage(picDest.Image, destin, CropArea, GraphicsUnit.Pixel)
                            End Using
                            firmapresa.Text = "si"
                            If firma.Image Is Nothing Then
                            Else : firma.Image.Dispose()
                            End If
                            firma.Image = bmpCrop
                            If firma2.Image Is Nothing Then
                            Else : firma2.Image.Dispose()
                            End If
                            firma2.Image = bmpCrop
                            If firmaprimagomma.Image Is Nothing Then
                            Else : firmaprimagomma.Image.Dispose()
                            End If
                            firmaprimagomma.Image = bmpCrop
                            Call mettidefault(2)
                        End If
                    End If
                End If
            ElseIf RectResizing Then

                ' If the press did not land on a handle, ActiveAdornment is -1 and resizing does
                ' nothing.
                If ActiveAdornment = -1 Then
                    Exit Sub
                End If

                If (Math.Abs(newPos.X - MousePos.X) > 2) Or (Math.Abs(newPos.Y - MousePos.Y) > 2) Then

                    ' The Case numbers are the positions of the handles in Adornments, the same
                    ' index that hover detection stores in ActiveAdornment.
                    Select Case ActiveAdornment
                        Case 0 ' Top Left
                            Me.DragRect(indexRect).Rettangolo.Height -= newPos.Y - MousePos.Y
                            ' Moving the top edge down by dy shrinks the height by dy and moves Y
                            ' down by dy, so the bottom edge stays fixed; if the height drops
                            ' below 20 it is set to 20 and Y is left as it was, e.g. height 25 and
                            ' dy 10 give height 20 with Y unchanged.
                            If Not Me.DragRect(indexRect).Rettangolo.Height < 20 Then Me.DragRect(indexRect).Rettangolo.Y -= 0 - newPos.Y + MousePos.Y Else Me.DragRect(indexRect).Rettangolo.Height = 20
                            Me.DragRect(indexRect).Rettangolo.Width -= newPos.X - MousePos.X
                            If Not Me.DragRect(indexRect).Rettangolo.Width < 20 Then Me.DragRect(indexRect).Rettangolo.X -= 0 - newPos.X + MousePos.X Else Me.DragRect(indexRect).Rettangolo.Width = 20

                        Case 1 ' Top Center
                            Me.DragRect(indexRect).Rettangolo.Height -= newPos.Y - MousePos.Y
                            If Not Me.DragRect(indexRect).Rettangolo.Height < 20 Then Me.DragRect(indexRect).Rettangolo.Y -= 0 - newPos.Y + MousePos.Y Else Me.DragRect(indexRect).Rettangolo.Height = 20

                        Case 2 ' Top Right
                            Me.DragRect(indexRect).Rettangolo.Height -= newPos.Y - MousePos.Y
                            If Not Me.DragRect(indexRect).Rettangolo.Height < 20 Then Me.DragRect(indexRect).Rettangolo.Y -= 0 - newPos.Y + MousePos.Y Else Me.DragRect(indexRect).Rettangolo.Height = 20
                            Me.DragRect(indexRect).Rettangolo.Width += newPos.X - MousePos.X
                            ' The right and bottom edges have the same lower limit of 20, so the
                            ' crop inside the 3-pixel border never gets a size of zero or less.
                            Me.DragRect(indexRect).Rettangolo.Width = Math.Max(20, (Me.DragRect(indexRect).Rettangolo.Width))

                        Case 3 ' Middle Right
                            Me.DragRect(indexRect).Rettangolo.Width += newPos.X - MousePos.X
                            Me.DragRect(indexRect).Rettangolo.Width = Math.Max(20, (Me.DragRect(indexRect).Rettangolo.Width))

                        ' The bottom-right handle keeps a fixed aspect ratio for each frame; for
                        ' frame 3 this handle changes nothing.
                        Case 4 ' Bottom Right
                            ' Frame 2 stays square: the horizontal movement is added to both
                            ' sides, and each side is limited to 50 through 400.
                            If indexRect = 2 Then ' FOTO cqc
                                Me.DragRect(indexRect).Rettangolo.Width += newPos.X - MousePos.X
                                Me.DragRect(indexRect).Rettangolo.Height += (newPos.X - MousePos.X)
                                Me.DragRect(indexRect).Rettangolo.Width = Math.Max(50, (Me.DragRect(indexRect).Rettangolo.Width))
                                Me.DragRect(indexRect).Rettangolo.Height = Math.Max(50, (Me.DragRect(indexRect).Rettangolo.Height))
                                Me.DragRect(indexRect).Rettangolo.Width = Math.Min(400, (Me.DragRect(indexRect).Rettangolo.Width))
                                Me.DragRect(indexRect).Rettangolo.Height = Math.Min(400, (Me.DragRect(indexRect).Rettangolo.Height))
                            End If
                            ' Frame 1 keeps a 5:6 ratio, so a 10-pixel move to the right adds 10
                            ' to the width and 12 to the height; the maximum of 400 by 480 matches
                            ' the size the photo is saved at.
                            If indexRect = 1 Then ' foto  300x360
                                Me.DragRect(indexRect).Rettangolo.Width += newPos.X - MousePos.X
                                Me.DragRect(indexRect).Rettangolo.Height += (newPos.X - MousePos.X) * 1.2
                                Me.DragRect(indexRect).Rettangolo.Width = Math.Max(50, (Me.DragRect(indexRect).Rettangolo.Width))
                                Me.DragRect(indexRect).Rettangolo.Height = Math.Max(60, (Me.DragRect(indexRect).Rettangolo.Height))
                                Me.DragRect(indexRect).Rettangolo.Width = Math.Min(400, (Me.DragRect(indexRect).Rettangolo.Width))
                                Me.DragRect(indexRect).Rettangolo.Height = Math.Min(480, (Me.DragRect(indexRect).Rettangolo.Height))
                            End If
                            ' The signature frame follows vertical movement and keeps a 5:1 ratio,
                            ' so dy 4 adds 4 to the height and 20 to the width; both limits, 90 by
                            ' 18 and 413.4 by 82.68, are also 5:1.
                            If indexRect = 0 Then ' firma
                                Me.DragRect(indexRect).Rettangolo.Height += (newPos.Y - MousePos.Y)
                                Me.DragRect(indexRect).Rettangolo.Width += (newPos.Y - MousePos.Y) * 5
                                Me.DragRect(indexRect).Rettangolo.Width = Math.Max(90, (Me.DragRect(indexRect).Rettangolo.Width))
                                Me.DragRect(indexRect).Rettangolo.Height = Math.Max(18, (Me.DragRect(indexRect).Rettangolo.Height))
                                Me.DragRect(indexRect).Rettangolo.Width = Math.Min(413.4, Me.DragRect(indexRect).Rettangolo.Width)
                                Me.DragRect(indexRect).Rettangolo.Height = Math.Min(82.68, Me.DragRect(indexRect).Rettangolo.Height)
                            End If

                        Case 5 ' Bottom Center
                            Me.DragRect(indexRect).Rettangolo.Height += newPos.Y - MousePos.Y
                            Me.DragRect(indexRect).Rettangolo.Height = Math.Max(20, (Me.DragRect(indexRect).Rettangolo.Height))

                        Case 6 ' Bottom Left
                            Me.DragRect(indexRect).Rettangolo.Height += newPos.Y - MousePos.Y
                            Me.DragRect(indexRect).Rettangolo.Height = Math.Max(20, (Me.DragRect(indexRect).Rettangolo.Height))
                            Me.DragRect(indexRect).Rettangolo.Width -= newPos.X - MousePos.X
                            If Not Me.DragRect(indexRect).Rettangolo.Width < 20 Then Me.DragRect(indexRect).Rettangolo.X -= 0 - newPos.X + MousePos.X Else Me.DragRect(indexRect).Rettangolo.Width = 20

                        Case 7 ' Middle Left
                            Me.DragRect(indexRect).Rettangolo.Width -= newPos.X - MousePos.X
                            If Not Me.DragRect(indexRect).Rettangolo.Width < 20 Then Me.DragRect(indexRect).Rettangolo.X -= 0 - newPos.X + MousePos.X Else Me.DragRect(indexRect).Rettangolo.Width = 20
                    End Select

                    ' During a resize the same crop is redone on every accepted move, but the "si"
                    ' flags are not set and mettidefault is not called.
                    If indexRect = 2 And (Not cofw = Nothing) Then
                        rectopfo = (Me.DragRect(2).Rettangolo.Top + 3) * cofw
                        recleffo = (Me.DragRect(2).Rettangolo.Left + 3) * cofw
                        recwidfo = (Me.DragRect(2).Rettangolo.Width - 3) * cofw
                        recheifo = (Me.DragRect(2).Rettangolo.Height - 3) * cofw

                        Dim bmpCrop As New Bitmap(recwidfo, recheifo)
                        Dim gCrop As Graphics = Graphics.FromImage(bmpCrop)
                        Using gCrop
                            Dim CropArea As New Rectangle(recleffo, rectopfo, recwidfo, recheifo)
                            Dim destin As New Rectangle(0, 0, recwidfo, recheifo)
                            gCrop.DrawImage(picDest.Image, destin, CropArea, GraphicsUnit.Pixel)
                        End Using
                        If FOTOcqc.Image Is Nothing Then
                        Else : FOTOcqc.Image.Dispose()
                        End If
                        FOTOcqc.Image = bmpCrop
                        If FotoCQC2.Image Is Nothing Then
                        Else : FotoCQC2.Image.Dispose()
                        End If
                        FotoCQC2.Image = bmpCrop
                    End If


                    If indexRect = 1 And (Not cofw = Nothing) Then
                        rectopfo = (Me.DragRect(1).Rettangolo.Top + 3) * cofw
                        recleffo = (Me.DragRect(1).Rettangolo.Left + 3) * cofw
                        recwidfo = (Me.DragRect(1).Rettangolo.Width - 3) * cofw
                        recheifo = (Me.DragRect(1).Rettangolo.Height - 3) * cofw

                        Dim bmpCrop As New Bitmap(recwidfo, recheifo)
                        Dim gCrop As Graphics = Graphics.FromImage(bmpCrop)
                        Using gCrop
                            Dim CropArea As New Rectangle(recleffo, rectopfo, recwidfo, recheifo)
                            Dim destin As New Rectangle(0, 0, recwidfo, recheifo)
                            gCrop.DrawImage(picDest.Image, destin, CropArea, GraphicsUnit.Pixel)
                        End Using
                        foto.Image.Dispose()
                        ' As in the drag path, all three signature or photo boxes end up sharing
                        ' the single new bitmap.
                        foto.Image = bmpCrop
                        foto2.Image.Dispose()
                        foto2.Image = bmpCrop
                        fotoPrimaGomma.Image.Dispose()
                        fotoPrimaGomma.Image = bmpCrop
                    End If
                    If indexRect = 0 And (Not cofw = Nothing) Then
                        rectopfi = (Me.DragRect(0).Rettangolo.Top + 3) * cofw
                        recleffi = (Me.DragRect(0).Rettangolo.Left + 3) * cofw
                        recwidfi = (Me.DragRect(0).Rettangolo.Width - 3) * cofw
                        recheifi = (Me.DragRect(0).Rettangolo.Height - 3) * cofw

                        Dim bmpCrop As New Bitmap(recwidfi, recheifi)
                        Dim gCrop As Graphics = Graphics.FromImage(bmpCrop)
                        Using gCrop
                            Dim CropArea As New Rectangle(recleffi, rectopfi, recwidfi, recheifi)
                            Dim destin As New Rectangle(0, 0, recwidfi, recheifi)
                            gCrop.DrawImage(picDest.Image, destin, CropArea, GraphicsUnit.Pixel)
                        End Using
                        firma.Image.Dispose()
                        firma.Image = bmpCrop
                        firma2.Image.Dispose()
                        firma2.Image = bmpCrop
                        firmaprimagomma.Image.Dispose()
                        firmaprimagomma.Image = bmpCrop
                    End If
                    ' Unlike the drag path, the new reference point here is clamped to the full
                    ' box size, without the 6-pixel margin.
                    MousePos = New Point(e.X, e.Y)
                    MousePos.X = Math.Max(0, Math.Min(MousePos.X, Me.immagine.Width))
                    MousePos.Y = Math.Max(0, Math.Min(MousePos.Y, Me.immagine.Height))
                    MousePos = PointToScreen(MousePos)

                    Call CalcAdornments(Me.DragRect(indexRect).Rettangolo)
                    immagine.Invalidate()
                End If
            End If
        Else
            ' With no left button held, only the hover state is updated: it is cleared first and
            ' then set again from the handles and from the frame body of the active frame.
            Me.MouseInRect = False
            Me.ActiveAdornment = -1
            indice = 0
            ' Paint leaves in Adornments the handle of the last frame drawn: the active one's is
            ' the one to test.
            Call CalcAdornments(DragRect(indexRect).Rettangolo)
            ' The position of the handle under the pointer becomes ActiveAdornment, which is the
            ' Case value that a later resize uses.
            For Each Adorn As RectangleF In Adornments
                If Adorn.Contains(e.X, e.Y) Then
                    Me.MouseInRect = True
                    Me.ActiveAdornment = indice
                    Call SetAdornmentCursor()
                    immagine.Invalidate()
                    Exit Sub
                End If
                indice += 1
            Next

            ' Inside the active frame but away from its handles, the SizeAll cursor shows that the
            ' frame can be dragged.
            If DragRect(indexRect).Rettangolo.Contains(e.X, e.Y) Then
                Me.MouseInRect = True
                Me.Cursor = Cursors.SizeAll
                immagine.Invalidate()
            Else
                Me.Cursor = Cursors.Default
                immagine.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releasing the left button ends dragging and resizing, so later moves only update the hover
    ''' state.
    ''' </summary>
    Private Sub immagine_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles immagine.MouseUp
        On Error Resume Next
        If e.Button = MouseButtons.Left Then
            RectDragging = False
            RectResizing = False
            immagine.Invalidate()
            MousePremuto = False
            ' The edit panels appear only when the crop was marked taken during a drag, PAT is
            ' checked and the preview box holds an image.
            If firmapresa.Text = "si" And PAT.Checked = True Then
                If Not firma.Image Is Nothing Then PanModFirma.Visible = True
            End If
            If fotopresa.Text = "si" And PAT.Checked = True Then
                If Not foto.Image Is Nothing Then PanModFoto.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each visible frame is drawn as a 3-pixel outline with its handles, recomputed from its
    ''' current rectangle on every repaint.
    ''' </summary>
    Private Sub immagine_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles immagine.Paint
        On Error Resume Next

        Dim RedPen As New Pen(Color.Red, 3)
        Dim GreenPen As New Pen(Color.Green, 3)

        ' Four frames are drawn, although MouseMove crops only for indices 0 to 2.
        For i As Integer = 0 To 3 'cqc 
            If DragRect(i).RectIsVisible = True Then
                ' Only the frame at indexRect is drawn in green, and only while MouseInRect is
                ' set; every other frame uses its own Colore for the outline, but its handles are
                ' still filled in red.
                If i <> indexRect Or Not Me.MouseInRect Then
                    RedPen.Color = DragRect(i).Colore
                    e.Graphics.DrawRectangle(RedPen, Me.DragRect(i).Rettangolo.X, Me.DragRect(i).Rettangolo.Y, Me.DragRect(i).Rettangolo.Width, Me.DragRect(i).Rettangolo.Height)
                    ' CalcAdornments overwrites the shared Adornments array for each frame, so
                    ' after the loop it holds the handles of the last visible frame.
                    Call CalcAdornments(Me.DragRect(i).Rettangolo)
                    e.Graphics.FillRectangles(Brushes.Red, Me.Adornments)
                    e.Graphics.DrawRectangles(RedPen, Me.Adornments)
                Else
                    e.Graphics.DrawRectangle(GreenPen, Me.DragRect(i).Rettangolo.X, Me.DragRect(i).Rettangolo.Y, Me.DragRect(i).Rettangolo.Width, Me.DragRect(i).Rettangolo.Height)
                    Call CalcAdornments(Me.DragRect(i).Rettangolo)
                    e.Graphics.FillRectangles(Brushes.Green, Me.Adornments)
                    e.Graphics.DrawRectangles(GreenPen, Me.Adornments)
                End If
            End If
        Next

        ' The two pens are created on each repaint and released here.
        RedPen.Dispose()
        GreenPen.Dispose()
    End Sub

    ''' <summary>
    ''' Hides the signature panel, enables base again and unchecks GommaFI.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PanFirma.Visible = False
        base.Enabled = True
        GommaFI.Checked = False
    End Sub

    ''' <summary>
    ''' The quality starts at 100 and is lowered only if the saved file is too large.
    ''' </summary>
    Private Sub SaveFoto_Click(sender As System.Object, e As System.EventArgs) Handles SaveFoto.Click
        Dim Qual As Integer = 100
        ' Which photo is saved depends on whether FotoCQC2 is visible: if not, the driving-licence
        ' photo in foto2 is saved; otherwise the CQC photo is saved, and an empty box saves
        ' nothing.
        If FotoCQC2.Visible = False Then
            If foto2.Image Is Nothing Then
            Else
                ' The photo is redrawn at 400 by 480 at 300 dpi whatever the size of the crop, so
                ' a smaller crop is stretched.
                Dim newbitmap As New Bitmap(400, 480)
                newbitmap.SetResolution(300, 300)
                Dim G As Graphics = Graphics.FromImage(newbitmap)
                G.DrawImage(foto2.Image, 0, 0, 400, 480)
                G.Dispose()

                Dim saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.FileName = "fotoPatente"
                saveFileDialog1.Filter = "JPeg Image|*.jpg"
                saveFileDialog1.Title = "Salva Foto in formato compatibile con Il Portale dell'Automobilista"
                saveFileDialog1.FilterIndex = 1

                ' Cancelling the dialog clears the file name, which skips the save entirely.
                If saveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then saveFileDialog1.FileName = ""

                If saveFileDialog1.FileName <> "" Then
                    Select Case saveFileDialog1.FilterIndex
                        Case 1

                            Dim jpgEncoder As ImageCodecInfo = GetEncoderInfo("image/jpeg")

                            ' Create an EncoderParameters object.
                            ' An EncoderParameters object has an array of EncoderParameter
                            ' objects. In this case, there is only one
                            ' EncoderParameter object in the array.
                            Dim myEncoderParameters As New EncoderParameters(1)

                            ' Save the bitmap as a JPEG file with quality level 100.
                            Dim myEncoderParameter As New EncoderParameter(Imaging.Encoder.Quality, Qual)
                            myEncoderParameters.Param(0) = myEncoderParameter
                            newbitmap.Save(Trim(saveFileDialog1.FileName), jpgEncoder, myEncoderParameters)
                            Dim infos1 As New FileInfo(Trim(saveFileDialog1.FileName))
                            ' Files of 34900 bytes or more are saved again at lower quality until
                            ' they are smaller; a new FileInfo is created on each pass so that
                            ' Length shows the file as it is after the last save.
                            If infos1.Length >= 34900
                                Do
                                    Dim infos As New FileInfo(Trim(saveFileDialog1.FileName))
                                    If infos.Length < 34900
                                        Exit Do
                                    End If
                                    ' The quality drops by 2 on each pass, e.g. 100, then 98, then
                                    ' 96, and saveThumbnailJpeg writes over the same path at the
                                    ' same size.
                                    Qual = Qual - 2
                                    saveThumbnailJpeg(Qual, newbitmap, 400, 480, Trim(saveFileDialog1.FileName))
                                Loop
                            End If
                    End Select
                End If
                ' The temporary bitmap is released on every path, saved or not, before the handler
                ' ends.
                newbitmap.Dispose()
                Exit Sub
            End If
        Else
            If FotoCQC2.Image Is Nothing Then
            Else
                ' The CQC photo is square at 400 by 400 at 300 dpi, and its size limit is 9999
                ' bytes instead of 34900.
                Dim newbitmap As New Bitmap(400, 400)
                newbitmap.SetResolution(300, 300)
                Dim G As Graphics = Graphics.FromImage(newbitmap)
                G.DrawImage(FotoCQC2.Image, 0, 0, 400, 400)
                G.Dispose()

                Dim saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.FileName = "fotoCQC"
                saveFileDialog1.Filter = "JPeg Image|*.jpg"
                saveFileDialog1.Title = "Salva Foto in formato compatibile con Il Portale dell'Automobilista"
                saveFileDialog1.FilterIndex = 1
                If saveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then saveFileDialog1.FileName = ""

                If saveFileDialog1.FileName <> "" Then
                    Select Case saveFileDialog1.FilterIndex
                        Case 1

                            Dim jpgEncoder As ImageCodecInfo = GetEncoderInfo("image/jpeg")

                            ' Create an EncoderParameters object.
                            ' An EncoderParameters object has an array of EncoderParameter
                            ' objects. In this case, there is only one
                            ' EncoderParameter object in the array.
                            Dim myEncoderParameters As New EncoderParameters(1)

                            ' Save the bitmap as a JPEG file with quality level 100.
                            Dim myEncoderParameter As New EncoderParameter(Imaging.Encoder.Quality, Qual)
                            myEncoderParameters.Param(0) = myEncoderParameter
                            newbitmap.Save(Trim(saveFileDialog1.FileName), jpgEncoder, myEncoderParameters)
                            Dim infos1 As New FileInfo(Trim(saveFileDialog1.FileName))
                            ' The same quality loop runs as for the licence photo, but against the
                            ' smaller byte limit.
                            If infos1.Length >= 9999
                                Do
                                    Dim infos As New FileInfo(Trim(saveFileDialog1.FileName))
                                    If infos.Length < 9999
                                        Exit Do
                                    End If
                                    Qual = Qual - 2
                                    saveThumbnailJpeg(Qual, newbitmap, 400, 400, Trim(saveFileDialog1.FileName))
                                Loop
                            End If
                    End Select
                End If
                newbitmap.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' base is disabled while the source dialog is open and enabled again on every path.
    ''' </summary>
    Private Sub BtmSelectScan_Click(sender As Object, e As EventArgs) Handles BtmSelectScan.Click
        base.Enabled = False
        ' A result of 0 from IsAvailable means EZTwain cannot reach TWAIN, so the user is told and
        ' no dialog is shown.
        If EZTwain.IsAvailable() = 0 Then
            MsgBox("Impossibile accedere ai dispositivi. Non risulta installata la libreria Twain.dll")
            base.Enabled = True
            Exit Sub
        End If
        ' The form handle is passed as the owner window of the source selection dialog.
        EZTwain.SelectImageSource(Me.Handle)
        base.Enabled = True
        ' The default source is opened once and closed again right away when opening succeeds;
        ' nothing is scanned here.
        If EZTwain.OpenDefaultSource() = 1 Then
            EZTwain.CloseSource()
        End If
    End Sub
End Class
