''' <summary>
''' Runs a window whose menu button can be dragged, swaps its image on hover, opens a menu at its
''' centre when clicked, and hides that menu once the pointer leaves the menu's bounds. Mouse-down
''' stores the pointer offset and sets a grab flag, which mouse-move reads until mouse-up clears it.
''' </summary>
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim grabbed As Boolean
    ''' <summary>
    ''' lefttomouse and toptomouse hold the pointer's offset from the button's top-left, fixed at
    ''' mouse-down.
    ''' </summary>
    Dim lefttomouse, toptomouse, curmousex, curmousey, curleft, curtop As Integer

    <System.STAThread()> Public Shared Sub Main()
        Application.Run(New frmMain())
    End Sub

    Private Sub MenuButton_Over(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuButton.MouseEnter
        Dim old As Image = MenuButton.Image
        ' The relative path resolves against the process's current directory.
        MenuButton.Image = Image.FromFile("images/menuu2.png")
        ' The replaced image is disposed only after the new one is assigned, so the button never
        ' shows a disposed image.
        old.Dispose()
    End Sub

    Private Sub MenuButton_Out(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuButton.MouseLeave
        Dim old As Image = MenuButton.Image
        MenuButton.Image = Image.FromFile("images/menuu.png")
        old.Dispose()
    End Sub

    Private Sub MenuButton_Down(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MenuButton.MouseDown
        curmousex = MousePosition.X
        curmousey = MousePosition.Y
        curleft = MenuButton.Left
        curtop = MenuButton.Top
        ' Example: pointer X 300 and Left 100 give 200, so moving the pointer to 350 sets Left to
        ' 150.
        lefttomouse = MousePosition.X - MenuButton.Left
        toptomouse = MousePosition.Y - MenuButton.Top
        grabbed = True
    End Sub

    Private Sub MenuButton_Up(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MenuButton.MouseUp
        grabbed = False
    End Sub

    Private Sub MenuButton_Move(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MenuButton.MouseMove
        If grabbed = True Then
            MenuButton.Left = MousePosition.X - lefttomouse
            MenuButton.Top = MousePosition.Y - toptomouse
        End If
        ' The menu's bounds are on the form, so the pointer is taken on the form too.
        Dim pointer As Point = PointToClient(MousePosition)
        ' A pointer exactly on an edge keeps the menu shown.
        If pointer.X > MainMenu.Left + MainMenu.Width Or pointer.Y > MainMenu.Top + MainMenu.Height Then
            MainMenu.Hide()
        ElseIf pointer.X < MainMenu.Left Or pointer.Y < MainMenu.Top Then
            MainMenu.Hide()
        End If
    End Sub

    Private Sub MenuButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuButton.Click
        With MainMenu
            ' Height / 2 is a Double, rounded on assignment, so a top of 10 and a height of 25
            ' give 22.5, which rounds to 22.
            .Top = MenuButton.Top + MenuButton.Height / 2
            .Left = MenuButton.Left + MenuButton.Width / 2
            .Show()
        End With
    End Sub


    Private Sub LogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOff.Click
        ' Closing this form ends Application.Run.
        Me.Close()
    End Sub


End Class
