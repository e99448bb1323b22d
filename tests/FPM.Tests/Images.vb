Imports System.Collections
Imports AxFVXCOMFILEACCESSLib

''' <summary>
''' Test pictures: 512×480 8-bit gray BMPs with the test shape (two white bars and a gray disc,
''' about 120 pixels across) drawn at the poses given, and the small helpers that drive controls.
''' </summary>
Public Module Images
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "fpm-tests")

    ''' <summary>
    ''' Each pose: centre x, y, angle in degrees (counterclockwise on the screen), scale, and with a
    ''' fifth value a small bar of clutter between the shape's arms.
    ''' </summary>
    Public Function Scene(ByVal name As String, ByVal ParamArray poses As Single()()) As String
        IO.Directory.CreateDirectory(Folder)
        Dim path As String = IO.Path.Combine(Folder, name)
        Using bmp As New Bitmap(512, 480), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.FromArgb(30, 30, 30))
            For Each p As Single() In poses
                Dim state As Drawing2D.GraphicsState = g.Save()
                g.TranslateTransform(p(0), p(1))
                g.RotateTransform(-p(2))
                g.ScaleTransform(2 * p(3), 2 * p(3))
                g.FillRectangle(Brushes.White, -30, -30, 60, 20)
                g.FillRectangle(Brushes.White, -30, -10, 20, 40)
                g.FillEllipse(Brushes.Gray, 0, 0, 25, 25)
                If p.Length > 4 Then g.FillRectangle(Brushes.White, 2, -8, 14, 5)
                g.Restore(state)
            Next
            Dim pixels(512 * 480 - 1) As Byte
            For y As Integer = 0 To 479
                For x As Integer = 0 To 511
                    pixels(y * 512 + x) = bmp.GetPixel(x, y).R
                Next
            Next
            AxFvxFileAccess.WriteGray8(path, 512, 480, pixels)
        End Using
        Return path
    End Function

    Public Function Pose(ByVal x As Single, ByVal y As Single, Optional ByVal angle As Single = 0, Optional ByVal scale As Single = 1, Optional ByVal clutter As Boolean = False) As Single()
        Return If(clutter, New Single() {x, y, angle, scale, 1}, New Single() {x, y, angle, scale})
    End Function

    Public Function TempPath(ByVal name As String) As String
        IO.Directory.CreateDirectory(Folder)
        Dim path As String = IO.Path.Combine(Folder, name)
        IO.File.Delete(path)
        Return path
    End Function

    ''' <summary>A text box of the main window, by name.</summary>
    Friend Function Box(ByVal main As FPM.frmMain, ByVal name As String) As TextBox
        Return CType(GetType(FPM.frmMain).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), TextBox)
    End Function

    ''' <summary>How many drawings an overlay of a display holds.</summary>
    Public Function Overlay(ByVal display As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx, ByVal number As Integer) As Integer
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public
        Dim items As IEnumerable = CType(GetType(AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx).GetField("items", flags).GetValue(display), IEnumerable)
        Overlay = 0
        For Each item As Object In items
            If CInt(item.GetType().GetField("Overlay", flags).GetValue(item)) = number Then Overlay += 1
        Next
    End Function

    ''' <summary>Types a key into a box; True when the box lets it through.</summary>
    Public Function Typed(ByVal box As TextBox, ByVal key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, New Object() {e})
        Return Not e.Handled
    End Function

    ''' <summary>Moves a scroll bar's thumb as a user does.</summary>
    Public Sub Scrolled(ByVal bar As ScrollBar, ByVal value As Integer)
        bar.Value = value
        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, New Object() {New ScrollEventArgs(ScrollEventType.ThumbPosition, value)})
    End Sub
End Module
