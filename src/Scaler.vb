''' <summary>
''' Holds the control's center point independent of zoom. When real is False, SetPos treats P as a
''' top-left corner and adds half the Size first; in both cases it divides by Zoom and rounds.
''' SetPosition passes a center, stores it and moves the control to the top-left point from GetPos.
''' </summary>
Public Class Scaler
    Public OrgPos As Point
    Public Sub SetPos(ByVal P As Point, ByVal Zoom As Integer, ByVal real As Boolean)
        If Not real Then
            P.X = P.X + Me.Size.Width / 2
            P.Y = P.Y + Me.Size.Height / 2
        End If
        P.X = P.X / Zoom
        P.Y = P.Y / Zoom
        OrgPos = P
    End Sub
    Public Function GetPos(ByVal Zoom As Integer) As Point
        Dim P As Point = OrgPos
        P.X = P.X * Zoom
        P.Y = P.Y * Zoom
        P = New Point(P.X - Me.Size.Width / 2, P.Y - Me.Size.Height / 2)
        Return P
    End Function
    Public Function GetValue() As Point
        Return OrgPos
    End Function
    Public Sub SetPosition(ByVal P As Point, ByVal zoom As Integer)
        SetPos(P, zoom, True)
        Me.Location = GetPos(zoom)
    End Sub
End Class
