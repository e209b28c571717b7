''' <summary>
''' Keeps a draggable marker's center in unzoomed coordinates. Unless real is True, SetPos adds half
''' its Size, then divides by Zoom and rounds; GetPos multiplies back and subtracts half the Size to
''' get a top-left Location. A mouse press selects the vertex through Main.ChooseVertex before
''' calling Main.Drag, and release calls Main.Drag with Main.DragTimer. Choose swaps the background
''' image. GetCNAT returns Mask as a number when Bitmask is set. Otherwise it peels off flags from
''' 64 down to 1 and joins their names with "|", so Mask 21 gives "CNAT_Center|CNAT_Top|CNAT_Left",
''' and an empty result becomes "0".
''' </summary>
Public Class Vertex
    Public OrgPos As Point
    Public Nr As Integer
    Public Friction As Integer
    Public Bitmask As Boolean
    Public Mask As Integer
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
    Private Sub Vertex_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Main.ChooseVertex(Me)
        Main.Drag(Me)
    End Sub
    Private Sub Vertex_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Main.Drag(Main.DragTimer)
    End Sub
    Public Sub Choose(ByVal Chosen As Boolean)
        If Chosen Then
            Me.BackgroundImage = My.Resources.VertexChoosen
        Else
            Me.BackgroundImage = My.Resources.Vertex
        End If
    End Sub
    Public Function GetCNAT() As String
        Dim s As String = ""
        If Bitmask Then
            s = CStr(Mask)
        Else
            Dim vor As Boolean = False
            Dim rest As Integer = Mask
            If rest >= 64 Then
                rest -= 64
                s &= "CNAT_NoCollision"
                vor = True
            End If
            If rest >= 32 Then
                rest -= 32
                If vor Then
                    s &= "|"
                End If
                s &= "CNAT_MultiAttach"
                vor = True
            End If
            If rest >= 16 Then
                rest -= 16
                If vor Then
                    s &= "|"
                End If
                s &= "CNAT_Center"
                vor = True
            End If
            If rest >= 8 Then
                rest -= 8
                If vor Then
                    s &= "|"
                End If
                s &= "CNAT_Bottom"
                vor = True
            End If
            If rest >= 4 Then
                rest -= 4
                If vor Then
                    s &= "|"
                End If
                s &= "CNAT_Top"
                vor = True
            End If
            If rest >= 2 Then
                rest -= 2
                If vor Then
                    s &= "|"
                End If
                s &= "CNAT_Right"
                vor = True
            End If
            If rest >= 1 Then
                rest -= 1
                If vor Then
                    s &= "|"
                End If
                s &= "CNAT_Left"
            End If
        End If
        If s = "" Then s = "0"
        Return s
    End Function
End Class
