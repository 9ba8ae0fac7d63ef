''' <summary>
''' Tests for frmMain that drive the form without user input: they raise control events through
''' reflection, place the pointer with Cursor.Position, then check the menu button's image and
''' location and the menu's visibility. Most tests build their own form inside Using so it is
''' disposed even when an assertion fails. ShownWithMenuClicked shows the form and then opens the
''' menu, for the tests that need an open menu.
''' </summary>
Public Class frmMainTests

    ' Raises a control's event through its protected On... method, as Windows Forms does.
    Private Shared Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        ' GetMethod finds the protected handler, such as OnMouseEnter, on Control itself, and
        ' Invoke passes e as its only argument.
        GetType(Control).GetMethod("On" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' Its coordinates stay at 0,0; the tests place the pointer through Cursor.Position instead.
    ''' </summary>
    Private Shared ReadOnly Press As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)

    ''' <summary>
    ''' Separately loaded images are never Equal as objects, so tests compare their top-left pixel
    ''' colours; the cast requires a Bitmap.
    ''' </summary>
    Private Shared Function Pixel(ByVal img As Image) As Color
        Return CType(img, Bitmap).GetPixel(0, 0)
    End Function

    <Fact> Public Sub StartLoadsImagesFromResourcesWithMenuHidden()
        Using frm As New frmMain()
            Assert.NotNull(frm.BackgroundImage)
            Assert.Equal(New Size(24, 24), frm.MenuButton.Image.Size)
            Assert.False(frm.MainMenu.Visible)
        End Using
    End Sub

    <Fact> Public Sub HoverSwapsButtonImage()
        Using frm As New frmMain()
            Dim replaced As Image = frm.MenuButton.Image
            Raise(frm.MenuButton, "MouseEnter", EventArgs.Empty)
            Assert.Equal(Pixel(Image.FromFile("images/menuu2.png")), Pixel(frm.MenuButton.Image))
            ' The image that the hover replaced is released.
            Assert.Throws(Of ArgumentException)(Function() replaced.Width)
            Raise(frm.MenuButton, "MouseLeave", EventArgs.Empty)
            Assert.Equal(Pixel(Image.FromFile("images/menuu.png")), Pixel(frm.MenuButton.Image))
        End Using
    End Sub

    <Fact> Public Sub DragKeepsGrabPointUnderPointerUntilRelease()
        Using frm As New frmMain()
            Dim start As Point = frm.MenuButton.Location
            ' The grab point is 14,6 from the button's corner; moving the pointer to 114,106
            ' should put the corner at 114-14, 106-6, which is 100,100.
            Cursor.Position = start + New Size(14, 6)
            Raise(frm.MenuButton, "MouseDown", Press)
            Cursor.Position = start + New Size(114, 106)
            Raise(frm.MenuButton, "MouseMove", Press)
            Assert.Equal(start + New Size(100, 100), frm.MenuButton.Location)
            Raise(frm.MenuButton, "MouseUp", Press)
            ' After release, this larger move must leave the button where it was.
            Cursor.Position = start + New Size(200, 200)
            Raise(frm.MenuButton, "MouseMove", Press)
            Assert.Equal(start + New Size(100, 100), frm.MenuButton.Location)
        End Using
    End Sub

    Private Shared Function ShownWithMenuClicked() As frmMain
        Dim frm As New frmMain()
        ' Showing comes first because Visible reports False for a control whose form is hidden.
        frm.Show()
        Raise(frm.MenuButton, "Click", EventArgs.Empty)
        Return frm
    End Function

    <Fact> Public Sub ClickOpensMenuAtButtonCentre()
        Using frm As frmMain = ShownWithMenuClicked()
            Assert.True(frm.MainMenu.Visible)
            Dim button As Rectangle = frm.MenuButton.Bounds
            ' VB's / divides as Double and the result rounds to even for Point, so Left 10 and
            ' Width 25 give 22.5 and then 22.
            Assert.Equal(New Point(button.Left + button.Width / 2, button.Top + button.Height / 2), frm.MainMenu.Location)
        End Using
    End Sub

    <Fact> Public Sub MoveHidesMenuOnlyBeyondIt()
        Using frm As frmMain = ShownWithMenuClicked()
            ' Away from the screen's origin, the pointer's screen position differs from its place on the form.
            frm.Location = New Point(40, 30)
            ' RectangleToScreen puts the menu in the same screen coordinates that Cursor.Position
            ' uses.
            Dim menu As Rectangle = frm.RectangleToScreen(frm.MainMenu.Bounds)
            ' Inside the menu's rows but lower than its height: stays open.
            Cursor.Position = New Point(menu.Left + 5, menu.Bottom - 5)
            Raise(frm.MenuButton, "MouseMove", Press)
            Assert.True(frm.MainMenu.Visible)
            ' Five pixels right of the menu, level with its top rows, is outside it.
            Cursor.Position = New Point(menu.Right + 5, menu.Top + 5)
            Raise(frm.MenuButton, "MouseMove", Press)
            Assert.False(frm.MainMenu.Visible)
        End Using
    End Sub

    <Fact> Public Sub LogOffClosesForm()
        ' No Using block here, because clicking LogOff is expected to dispose the form itself.
        Dim frm As New frmMain()
        frm.Show()
        Raise(frm.LogOff, "Click", EventArgs.Empty)
        Assert.True(frm.IsDisposed)
    End Sub

End Class
