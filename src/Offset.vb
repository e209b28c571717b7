''' <summary>
''' Keeps a control's center in unzoomed coordinates so it can be placed again after the zoom
''' changes. Unless real is True, SetPos first adds half the control's own Size to turn a top-left
''' point into the center, then divides by Zoom and rounds. GetPos reverses this to give a top-left
''' Location, which SetPosition applies.
''' </summary>
Public Class Offset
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
