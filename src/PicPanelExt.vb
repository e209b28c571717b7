''' <summary>
''' Tracks a panel's center in unzoomed coordinates so it can be redrawn at any zoom. Unless real is
''' True, SetPos converts a top-left point to the center, then divides by Zoom and rounds. GetPos
''' scales back and subtracts half the Size. SetPosition first shifts P back by DPoint, then stores
''' it as a center and moves the panel.
''' </summary>
Public Class PicPanelExt
    Dim OrgPos As Point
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
    Public Function GetValue()
        Return OrgPos
    End Function
    Public Sub SetPosition(ByVal P As Point, ByVal zoom As Integer, ByVal DPoint As Point)
        P -= CType(DPoint, Size)
        SetPos(P, zoom, True)
        Me.Location = GetPos(zoom)
    End Sub
End Class
