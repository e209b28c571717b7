''' <summary>
''' Stores a picture region's position and size in unzoomed units and converts them back for a given
''' zoom. SetPos and SetSize divide by Zoom and round to whole pixels, and GetPos and GetSize
''' multiply again, so X 10 at Zoom 3 is stored as 3 and comes back as 9. SetPosition stores the
''' point and then moves Main.MainPic to the rescaled location. GetSize also subtracts half of
''' Main.Skalierer's size from each dimension.
''' </summary>
Class Bildausschnitt
    Public OrgPos As Point
    Public OrgSize As Size
    Public Sub SetPos(ByVal P As Point, ByVal Zoom As Integer)
        P.X = P.X / Zoom
        P.Y = P.Y / Zoom
        OrgPos = P
    End Sub
    Public Function GetPos(ByVal Zoom As Integer) As Point
        Dim P As Point = OrgPos
        P.X = P.X * Zoom
        P.Y = P.Y * Zoom
        Return P
    End Function
    Public Sub SetPosition(ByVal P As Point, ByVal zoom As Integer)
        SetPos(P, zoom)
        Main.MainPic.Location = GetPos(zoom)
    End Sub
    Public Function GetValue() As Point
        Return OrgPos
    End Function
    Public Sub SetSize(ByVal P As Size, ByVal Zoom As Integer)
        P.Width = P.Width / Zoom
        P.Height = P.Height / Zoom
        OrgSize = P
    End Sub
    Public Function GetSize(ByVal Zoom As Integer) As Point
        Dim P As Size = OrgSize
        P.Width = P.Width * Zoom
        P.Height = P.Height * Zoom
        P.Width = P.Width - Main.Skalierer.Size.Width / 2
        P.Height = P.Height - Main.Skalierer.Size.Height / 2
        Return P
    End Function
    Public Function GetSizeValue() As Size
        Return OrgSize
    End Function
End Class
