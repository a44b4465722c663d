Imports System.Drawing
Imports System.Windows.Forms

Namespace UserDefault

    Public Class cUserDefault

        Public MYMK2DDRAW As New MKDRAW.cMK2DDRAW
        Public GetKeyAsci As Keys
        Private MyForm As Form

        Public Sub ShowDirectX2DForm()
            ' KeyPreview lets the form see key presses before any child control, so the handler
            ' below gets every key.
            MyForm = New Form With {.Text = "DirectX2DForm", .KeyPreview = True}
            ' Keeps only the most recent key code; nothing here resets it.
            AddHandler MyForm.KeyDown, Sub(s, e) GetKeyAsci = e.KeyCode
            MyForm.Show()
        End Sub

        Public Function GetDirectX2DForm() As Form
            Return MyForm
        End Function

        Public Sub DeleteDirectX2DForm()
            MyForm.Dispose()
        End Sub

        ''' <summary>
        ''' Returns True once the form is disposed, either by DeleteDirectX2DForm or by the user
        ''' closing a form shown with Show.
        ''' </summary>
        Public Function CheckViewPort() As Boolean
            Return MyForm.IsDisposed
        End Function

    End Class

End Namespace

Namespace UserDefault.MKDRAW

    Public Enum FRAMES
        unlimitedFrames
    End Enum

    Public Class cMK2DDRAW

        Private MyBuffer As BufferedGraphics

        Public Sub Aktiviere(Form As Form, Flag1 As Boolean, Flag2 As Boolean)
            ' The buffer matches the client size at this call, so a later resize isn't reflected.
            MyBuffer = BufferedGraphicsManager.Current.Allocate(Form.CreateGraphics(), Form.ClientRectangle)
        End Sub

        ''' <summary>
        ''' Clears the back buffer to start a frame; Aktiviere must run first.
        ''' </summary>
        Public Sub BeginSynchronisation()
            MyBuffer.Graphics.Clear(Color.Black)
        End Sub

        Public Sub FontText(X As Single, Y As Single, Text As String, Flag1 As Boolean, Flag2 As Boolean)
            MyBuffer.Graphics.DrawString(Text, Control.DefaultFont, Brushes.White, X, Y)
        End Sub

        Public Sub EndeSynchronisation(Frames As FRAMES)
            ' Render copies the frame to the form, and DoEvents then processes pending messages
            ' such as key presses and closing.
            MyBuffer.Render()
            Application.DoEvents()
        End Sub

        Public Sub DeAktiviere(Form As Form, Flag1 As Boolean, Flag2 As Boolean)
            MyBuffer.Dispose()
        End Sub

    End Class

End Namespace
