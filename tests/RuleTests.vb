''' <summary>The rules the editing rests on: CNAT text, the Eigenschaften mask, the output entries.</summary>
Public Class RuleTests
    ''' <summary>
    ''' Each test gets its own Main.
    ''' </summary>
    Private ReadOnly M As Main = NewMain()

    Public Sub New()
        ' Every rule test starts with a 100x60 image loaded, with the offset at 50,30 and editing
        ' enabled.
        LoadPicture(M, NewImage(100, 60))
    End Sub

    <Fact>
    Public Sub GetCNATNamesFlagsFromHighestDownOrWritesTheBitmask()
        Dim V As New Vertex With {.Mask = 21}
        ' Flags are named from the highest bit down. 21 = 16 + 4 + 1 gives Center, Top and Left,
        ' so Left is 1, Top is 4 and Center is 16.
        Assert.Equal("CNAT_Center|CNAT_Top|CNAT_Left", V.GetCNAT())
        V.Mask = 127
        Assert.Equal("CNAT_NoCollision|CNAT_MultiAttach|CNAT_Center|CNAT_Bottom|CNAT_Top|CNAT_Right|CNAT_Left", V.GetCNAT())
        V.Mask = 0
        ' A zero mask has no flag names, so it is written as 0.
        Assert.Equal("0", V.GetCNAT())
        V.Mask = 21
        V.Bitmask = True
        ' With Bitmask set, the number itself is written instead of names.
        Assert.Equal("21", V.GetCNAT())
    End Sub

    Private Function OpenEigenschaften(ByVal Mask As Integer) As Eigenschaften
        M.Neu.PerformClick()
        ' Mask and friction are set directly on the vertex before the dialog opens, so the dialog
        ' has to read them from it.
        M.ActiveVertex.Mask = Mask
        M.ActiveVertex.Friction = 55
        M.Pref.PerformClick()
        Return Application.OpenForms.OfType(Of Eigenschaften).Single()
    End Function

    <Fact>
    Public Sub EigenschaftenReadsTheMaskIntoTheBoxesAndOkWritesTheSameBack()
        Dim E As Eigenschaften = OpenEigenschaften(37)
        ' 37 = 32 + 4 + 1, so only MultiAttach, Top and Left are checked.
        Assert.Equal({False, True, False, False, True, False, True},
                     {E.CNAT_NoCollision, E.CNAT_MultiAttach, E.CNAT_Center, E.CNAT_Bottom, E.CNAT_Top, E.CNAT_Right, E.CNAT_Left}.Select(Function(C) C.Checked))
        Assert.Equal("CNAT_MultiAttach|CNAT_Top|CNAT_Left", E.Ausgabe.Text)
        Assert.Equal(55D, E.VertexReibung.Value)
        E.Bitmaskenausgabe.Checked = True
        Assert.Equal("37", E.Ausgabe.Text)
        E.OK.PerformClick()
        Assert.Equal(37, M.ActiveVertex.Mask)
        Assert.Equal(55, M.ActiveVertex.Friction)
        Assert.Equal("Vertex: 0", M.ActiveVertex.Name)
        ' OK writes the same mask, friction and name back. Bitmask output turns VertexCNAT into
        ' 37.
        Assert.EndsWith("VertexFriction=55" & vbCrLf & "VertexCNAT=37", M.Ausgabe.Text)
    End Sub

    <Fact>
    Public Sub EigenschaftenAbbrechenChangesNothing()
        Dim E As Eigenschaften = OpenEigenschaften(4)
        E.VertexName.Text = "Anders"
        E.VertexReibung.Value = 1
        E.CNAT_Left.Checked = True
        E.Bitmaskenausgabe.Checked = True
        ' Abbrechen drops every edit, including the Bitmask choice.
        E.Abbrechen.PerformClick()
        Assert.True(M.Enabled)
        Assert.Equal({"Vertex: 0"}, M.VTexListe.Items.Cast(Of String))
        Assert.Equal(4, M.ActiveVertex.Mask)
        Assert.Equal(55, M.ActiveVertex.Friction)
        Assert.False(M.ActiveVertex.Bitmask)
    End Sub

    <Fact>
    Public Sub PressingARenamedVertexPicksItsOwnListEntry()
        Dim E As Eigenschaften = OpenEigenschaften(0)
        E.VertexName.Text = "Kopf"
        E.OK.PerformClick()
        M.Neu.PerformClick()
        Dim Kopf As Vertex = Vertices(M)(0)
        ' Pressing a marker picks its list entry even after the vertex has been renamed.
        Raise(Kopf, "OnMouseDown", Mouse())
        Raise(Kopf, "OnMouseUp", Mouse())
        Assert.Equal("Kopf", M.VTexListe.SelectedItem)
    End Sub

    <Fact>
    Public Sub PickingAndDeletingReachTheEntryPickedAmongEqualNames()
        M.Neu.PerformClick()
        Dim E As Eigenschaften = OpenEigenschaften(0)
        E.VertexName.Text = "Vertex: 0"
        E.OK.PerformClick()
        M.VTexListe.SelectedIndex = 0
        ' Both entries read Vertex: 0, so the index alone has to choose vertex 1.
        M.VTexListe.SelectedIndex = 1
        Assert.Equal(1, M.ActiveVertex.Nr)
        M.Delete.PerformClick()
        Assert.Equal({0}, Vertices(M).Select(Function(V) V.Nr))
    End Sub

    <Fact>
    Public Sub DeletingAMiddleVertexKeepsListMarkersAndOutputInStep()
        For I As Integer = 1 To 3
            M.Neu.PerformClick()
        Next
        ' The last vertex, Nr 2, moves to 60,40, which is 10,10 relative to the offset 50,30.
        Drag(M, M.ActiveVertex, Point.Empty, New Point(60, 40))
        M.VTexListe.SelectedIndex = 1
        M.Delete.PerformClick()
        M.VTexListe.SelectedIndex = 1
        ' After Nr 1 is deleted, index 1 reaches Nr 2.
        Assert.Equal(2, M.ActiveVertex.Nr)
        Assert.Equal({0, 2}, Vertices(M).Select(Function(V) V.Nr))
        Dim Text As String = DefcoreText(M)
        ' Defcore lists only the vertices that remain, in list order.
        Assert.Contains("Vertices=2" & vbCrLf & "VertexX=-49,10" & vbCrLf & "VertexY=-29,10" & vbCrLf & "VertexFriction=20,20" & vbCrLf & "VertexCNAT=0,0", Text)
    End Sub

    <Fact>
    Public Sub TopFaceKeepsItsOwnPartAtLeastOnePixelInTheImage()
        ' The window is moved so that the drag to -200,-200 goes far beyond the image.
        M.Location = New Point(400, 400)
        M.Modus.Text = "TopFace Auswählen"
        Drag(M, M.Skalierer, Point.Empty, New Point(32, 15))
        M.Modus.Text = "TopFace"
        Drag(M, M.SecondPic, Point.Empty, New Point(-200, -200))
        ' The 32x15 part is held at -31,-14, which leaves one pixel of it inside the image on each
        ' axis.
        Assert.Equal("TopFace=0,0,32,15,-31,-14" & vbCrLf, M.Ausgabe.Text)
    End Sub

    <Fact>
    Public Sub RegionEntriesCountFromTheOffsetInOutputAndDefcore()
        ' With the offset at 20,10, region entries subtract 20,10 instead of 50,30.
        Drag(M, M.Offset1, Point.Empty, New Point(20, 10))
        For Each Mode As String In {"Entrance", "Collection"}
            M.Modus.Text = Mode
            Drag(M, M.Skalierer, Point.Empty, New Point(30, 20))
            Drag(M, M.MainPic, New Point(5, 5), New Point(0, -6))
            Dim Entry As String = Mode & "=" & (-M.MainPic.Left - 20) & "," & (-M.MainPic.Top - 10) & ",30,20" & vbCrLf
            Assert.Equal(Entry, M.Ausgabe.Text)
            ' The output box and Defcore both show the entry for the current mode.
            Assert.Contains(Entry, DefcoreText(M))
        Next
    End Sub
End Class
