Imports System.Reflection

''' <summary>
''' Drives the program's own forms the way a user does: dialogs are answered from a Windows Forms
''' timer, mouse and scroll events are raised on the controls, and the drag timer is pumped.
''' </summary>
Module Helpers
    ''' <summary>A fresh default instance of Main, shown, as the program starts it.</summary>
    Function NewMain() As Main
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
            F.Dispose()
        Next
        My.Forms.Main = Nothing
        My.Forms.Main.Show()
        Return My.Forms.Main
    End Function

    ''' <summary>Writes a plain image of the given size and returns its path.</summary>
    Function NewImage(ByVal Width As Integer, ByVal Height As Integer) As String
        Dim Path As String = IO.Path.GetTempFileName() & ".png"
        Using B As New Bitmap(Width, Height)
            B.Save(Path, Imaging.ImageFormat.Png)
        End Using
        Return Path
    End Function

    ''' <summary>
    ''' Runs Action and answers the first modal window it opens that has a button with the text
    ''' Button: FileName goes into a file dialog's name box, then the button is pressed. Returns
    ''' whether a window was answered.
    ''' </summary>
    Function Answer(ByVal FileName As String, ByVal Button As String, ByVal Action As Action) As Boolean
        Dim Answered As Boolean = False
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   Dim Pressed As Control = F.Controls.Cast(Of Control).FirstOrDefault(Function(C) C.Text = Button)
                                   If Not F.Modal Or Pressed Is Nothing Then Continue For
                                   T.Stop()
                                   Answered = True
                                   For Each C As Control In F.Controls
                                       If FileName IsNot Nothing AndAlso TypeOf C Is ComboBox AndAlso CType(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then C.Text = FileName
                                   Next
                                   CType(Pressed, Button).PerformClick()
                               Next
                           End Sub
        T.Start()
        Action()
        T.Dispose()
        Return Answered
    End Function

    Sub LoadPicture(ByVal M As Main, ByVal Path As String)
        Assert.True(Answer(Path, "Open", AddressOf M.LoadPic.PerformClick))
    End Sub

    ''' <summary>Calls a control's protected On... method, as its window message would.</summary>
    Sub Raise(ByVal C As Control, ByVal Name As String, Optional ByVal E As EventArgs = Nothing)
        C.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {If(E, EventArgs.Empty)})
    End Sub

    Function Mouse(Optional ByVal Clicks As Integer = 1) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, Clicks, 0, 0, 0)
    End Function

    ''' <summary>Lets the message loop run, so that the drag timer ticks.</summary>
    Sub Pump()
        For I As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(15)
        Next
    End Sub

    ''' <summary>
    ''' Puts the cursor on the point From of the picture area (counted as Main's drag code counts
    ''' it), presses C, moves the cursor to the point Goal and lets go.
    ''' </summary>
    Sub Drag(ByVal M As Main, ByVal C As Control, ByVal From As Point, ByVal Goal As Point)
        Dim Origin As New Size(M.Left + 4 + M.ScrollPanel.Left + M.PicContainer.Left, M.Top + M.Hauptmenu.Height + M.ScrollPanel.Top + M.PicContainer.Top)
        Cursor.Position = From + Origin
        Raise(C, "OnMouseDown", Mouse())
        Cursor.Position = Goal + Origin
        Pump()
        Raise(C, "OnMouseUp", Mouse())
    End Sub

    ''' <summary>Opens Defcore Anzeigen, reads its text and leaves it with OK.</summary>
    Function DefcoreText(ByVal M As Main) As String
        M.LoadDef.PerformClick()
        Dim D As Defcore = Application.OpenForms.OfType(Of Defcore).Single()
        Dim Text As String = D.Ausgabe.Text
        D.OK.PerformClick()
        Return Text
    End Function

    Function Vertices(ByVal M As Main) As Vertex()
        Return M.MainPic.Controls.OfType(Of Vertex).OrderBy(Function(V) V.Nr).ToArray()
    End Function
End Module
