' Shows a form, attaches the 2D drawer to it, and draws one text line per frame until Escape is
' pressed or CheckViewPort returns True; both exits deactivate drawing before deleting the form.
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports UserDefault.MKDRAW

Module WinMain

    Public MYUSER As New UserDefault.cUserDefault

    Public MyDeviceLoost As Boolean

    <STAThread()>
    Sub Main()
        ' Main ends the process with End once this returns.
        MyOnEventUser()
        End
    End Sub

#Region "User Eingabe"

    Public Sub MyOnEventUser()

        MYUSER.ShowDirectX2DForm()
        ' Activation follows ShowDirectX2DForm, since it is passed the form that call displayed.
        MYUSER.MYMK2DDRAW.Aktiviere(MYUSER.GetDirectX2DForm(), True, False)

        Do

            If MYUSER.GetKeyAsci = Keys.Escape Then
                ' The Escape path tears down in the same order as the normal exit, then ends the
                ' process immediately.
                MYUSER.MYMK2DDRAW.DeAktiviere(MYUSER.GetDirectX2DForm(), True, False)
                MYUSER.DeleteDirectX2DForm()
                End
            End If

            ' Each frame's drawing goes between BeginSynchronisation and EndeSynchronisation.
            MYUSER.MYMK2DDRAW.BeginSynchronisation()

            MYUSER.MYMK2DDRAW.FontText(0, 5, "Hello Engine World", True, True)

            MYUSER.MYMK2DDRAW.EndeSynchronisation(FRAMES.unlimitedFrames)

        Loop Until MYUSER.CheckViewPort = True

        MYUSER.MYMK2DDRAW.DeAktiviere(MYUSER.GetDirectX2DForm(), True, False)
        MYUSER.DeleteDirectX2DForm()

    End Sub


#End Region

End Module
