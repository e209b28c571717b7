<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test for each menu, button and mouse action of the program, through Main as the program opens it.</summary>
Public Class MainTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, and NewMain disposes every open form first, so
    ''' each test starts from a fresh Main. Tests share Application.OpenForms and the cursor, which
    ''' is why parallel runs are turned off.
    ''' </summary>
    Private ReadOnly M As Main = NewMain()

    ''' <summary>Main with a 100x60 image loaded: scaler 100,60, offset 50,30.</summary>
    Private Sub LoadImage()
        ' Loading also enables the editing boxes and Defcore Anzeigen. The expected Defcore
        ' numbers in the tests below are worked out from this image's size and centre.
        LoadPicture(M, NewImage(100, 60))
    End Sub

    <Fact>
    Public Sub StartShowsEmptyEditorWithEditingDisabled()
        ' Before any image is loaded, only the three menu entries are usable and every editing
        ' control stays disabled.
        Assert.Equal("Vertex Manager", M.Text)
        Assert.Equal({"Datei", "Info", "Defcore Anzeigen"}, M.Hauptmenu.Items.Cast(Of ToolStripItem).Select(Function(I) I.Text))
        Assert.False(M.KollisionspunkteBox.Enabled)
        Assert.False(M.ModusBox.Enabled)
        Assert.False(M.ZoomBox.Enabled)
        Assert.False(M.Save.Enabled)
        Assert.False(M.LoadDef.Enabled)
        Assert.Empty(M.VTexListe.Items)
        ' The offset marker already carries its image before a picture is loaded.
        Assert.NotNull(M.Offset1.BackgroundImage)
    End Sub

    <Fact>
    Public Sub BildLadenShowsImageAndResetsZoomVerticesAndRegions()
        LoadImage()
        ' A vertex and zoom level 2 are set up first, so the second load can be seen resetting
        ' both.
        M.Neu.PerformClick()
        M.Zoom.Value = 2
        ' Setting Value does not raise Scroll, so OnScroll is called to run Main's zoom handling
        ' as a user moving the bar would.
        Raise(M.Zoom, "OnScroll")
        LoadPicture(M, NewImage(80, 40))
        Assert.Equal(New Size(80, 40), M.MainPic.BackgroundImage.Size)
        Assert.Equal(New Size(80, 40), M.MainPic.Size)
        Assert.Equal(1, M.Zoom.Value)
        Assert.Empty(M.VTexListe.Items)
        Assert.Empty(Vertices(M))
        Assert.True(M.KollisionspunkteBox.Enabled And M.ModusBox.Enabled And M.ZoomBox.Enabled And M.LoadDef.Enabled)
        Assert.Equal(New Point(80, 40), M.Skalierer.GetValue())
        ' The offset is placed at the image centre: 80/2 = 40 and 40/2 = 20.
        Assert.Equal(New Point(40, 20), M.Offset1.GetValue())
        M.Modus.Text = "Picture"
        ' The Picture entry spans the whole new image, from 0,0 to 80,40.
        Assert.Equal("Picture=0,0,80,40" & vbCrLf, M.Ausgabe.Text)
    End Sub

    <Fact>
    Public Sub BildLadenOfAFileThatIsNoImageReportsItAndLeavesTheEditorAsItWas()
        Dim Path As String = IO.Path.GetTempFileName()
        ' The temp file is empty, so it is not an image. The outer Answer fills in and confirms
        ' the Open dialog, and the inner Answer dismisses the error box that follows with OK.
        Assert.True(Answer(Path, "Open", Sub() Assert.True(Answer(Nothing, "OK", AddressOf M.LoadPic.PerformClick))))
        Assert.Null(M.MainPic.BackgroundImage)
        Assert.False(M.KollisionspunkteBox.Enabled)
    End Sub

    <Fact>
    Public Sub NeuerVertexAddsVertexAtOneOneAndHintsAtThe27th()
        LoadImage()
        M.Neu.PerformClick()
        Assert.Equal({"Vertex: 0"}, M.VTexListe.Items.Cast(Of String))
        Assert.Equal(New Point(1, 1), Vertices(M).Single().GetValue())
        ' The new vertex at 1,1 is written relative to the offset 50,30, giving -49,-29. The
        ' offset itself is written negated. Friction 20 and CNAT 0 are the defaults for a new
        ' vertex.
        Assert.Equal("Height=60" & vbCrLf & "Width=100" & vbCrLf & "Offset=-50,-30" & vbCrLf & "Vertices=1" & vbCrLf &
                     "VertexX=-49" & vbCrLf & "VertexY=-29" & vbCrLf & "VertexFriction=20" & vbCrLf & "VertexCNAT=0", M.Ausgabe.Text)
        ' Twenty-five more clicks make 26 vertices without any message box; the 27th click shows
        ' one, and that vertex is still added.
        Assert.False(Answer(Nothing, "OK", Sub() Enumerable.Range(1, 25).ToList().ForEach(Sub(I) M.Neu.PerformClick())))
        Assert.True(Answer(Nothing, "OK", AddressOf M.Neu.PerformClick))
        Assert.Equal(27, Vertices(M).Length)
    End Sub

    <Fact>
    Public Sub PickingAVertexInTheListChoosesIt()
        LoadImage()
        M.Neu.PerformClick()
        M.Neu.PerformClick()
        ' Picking the list entry sets ActiveVertex and swaps marker images. The first pixel of the
        ' VertexChoosen resource tells a chosen marker from the others.
        M.VTexListe.SelectedIndex = 0
        Dim V As Vertex() = Vertices(M)
        Assert.Same(V(0), M.ActiveVertex)
        Dim Chosen As Color = My.Resources.VertexChoosen.GetPixel(0, 0)
        Assert.Equal(Chosen, CType(V(0).BackgroundImage, Bitmap).GetPixel(0, 0))
        Assert.NotEqual(Chosen, CType(V(1).BackgroundImage, Bitmap).GetPixel(0, 0))
    End Sub

    <Fact>
    Public Sub LoeschenDeletesThePickedVertexOnly()
        LoadImage()
        M.Neu.PerformClick()
        M.Neu.PerformClick()
        M.VTexListe.ClearSelected()
        ' With nothing selected, Löschen removes nothing.
        M.Delete.PerformClick()
        Assert.Equal(2, Vertices(M).Length)
        M.VTexListe.SelectedIndex = 0
        M.Delete.PerformClick()
        Assert.Equal({"Vertex: 1"}, M.VTexListe.Items.Cast(Of String))
        ' The remaining vertex keeps its number 1 and its name, so numbers are not closed up after
        ' a delete.
        Assert.Equal(1, Vertices(M).Single().Nr)
        Assert.Contains("Vertices=1" & vbCrLf, M.Ausgabe.Text)
    End Sub

    <Fact>
    Public Sub EigenschaftEditsThePickedVertex()
        LoadImage()
        M.Neu.PerformClick()
        M.VTexListe.ClearSelected()
        M.Pref.PerformClick()
        ' With no vertex picked, Eigenschaft opens no dialog.
        Assert.Empty(Application.OpenForms.OfType(Of Eigenschaften))
        M.VTexListe.SelectedIndex = 0
        M.Pref.PerformClick()
        Dim E As Eigenschaften = Application.OpenForms.OfType(Of Eigenschaften).Single()
        ' Main stays disabled while Eigenschaften is open, and OK enables it again.
        Assert.False(M.Enabled)
        E.VertexName.Text = "Fuss"
        E.VertexReibung.Value = 300
        E.CNAT_Bottom.Checked = True
        E.OK.PerformClick()
        Assert.True(M.Enabled)
        Assert.Equal({"Fuss"}, M.VTexListe.Items.Cast(Of String))
        Assert.EndsWith("VertexFriction=300" & vbCrLf & "VertexCNAT=CNAT_Bottom", M.Ausgabe.Text)
    End Sub

    <Fact>
    Public Sub DraggingMovesOffsetScalerAndVertexAndTheOutputFollows()
        LoadImage()
        M.Neu.PerformClick()
        ' Drag points are counted from the picture's origin, so the offset lands exactly on 20,10
        ' and PosInfo reports it.
        Drag(M, M.Offset1, Point.Empty, New Point(20, 10))
        Assert.Equal(New Point(20, 10), M.Offset1.GetValue())
        Assert.Equal("X:20 Y:10", M.PosInfo.Text)
        Drag(M, M.Skalierer, Point.Empty, New Point(70, 50))
        Assert.Equal("X:70 Y:50", M.PosInfo.Text)
        Drag(M, Vertices(M)(0), Point.Empty, New Point(30, 40))
        Assert.Equal("X:10 Y:30", M.PosInfo.Text)
        ' Scaler 70,50 becomes Height=50 and Width=70. The vertex dragged to 30,40 is written
        ' relative to offset 20,10, giving 10,30. The offset is written as -20,-10.
        Assert.StartsWith("Height=50" & vbCrLf & "Width=70" & vbCrLf & "Offset=-20,-10" & vbCrLf & "Vertices=1" & vbCrLf & "VertexX=10" & vbCrLf & "VertexY=30", M.Ausgabe.Text)
    End Sub

    <Fact>
    Public Sub DoubleClickOnOffsetCentresItOnTheScaledArea()
        LoadImage()
        Drag(M, M.Skalierer, Point.Empty, New Point(40, 20))
        ' The down, up, down, double-click, up sequence repeats what Windows sends for a double
        ' click. The offset then moves to the centre of the 40x20 scaler area, 20,10.
        Raise(M.Offset1, "OnMouseDown", Mouse())
        Raise(M.Offset1, "OnMouseUp", Mouse())
        Raise(M.Offset1, "OnMouseDown", Mouse(2))
        Raise(M.Offset1, "OnMouseDoubleClick", Mouse(2))
        Raise(M.Offset1, "OnMouseUp", Mouse(2))
        Assert.Equal(New Point(20, 10), M.Offset1.GetValue())
        Assert.Contains("Offset=-20,-10", M.Ausgabe.Text)
    End Sub

    <Fact>
    Public Sub ModusSizesAndPlacesRegionsAndTheChosenPart()
        LoadImage()
        Assert.Equal(8, M.Modus.Items.Count)
        M.Modus.Text = "Entrance"
        Assert.False(M.KollisionspunkteBox.Enabled)
        ' Region modes hide the offset and lock the vertex box.
        Assert.False(M.Offset1.Visible)
        Drag(M, M.Skalierer, Point.Empty, New Point(30, 20))
        ' The scaler sets the region window to 30x20, and dragging MainPic shifts the picture
        ' beneath it. The entry position is the negated picture position less the offset 50,30.
        Drag(M, M.MainPic, New Point(5, 5), New Point(0, -6))
        Assert.Equal(New Size(30, 20), M.PicContainer.Size)
        Assert.Equal("Entrance=" & (-M.MainPic.Left - 50) & "," & (-M.MainPic.Top - 30) & ",30,20" & vbCrLf, M.Ausgabe.Text)
        Assert.True(M.MainPic.Top < 0)
        M.Modus.Text = "SolidMask Auswählen"
        Drag(M, M.Skalierer, Point.Empty, New Point(10, 10))
        ' SolidMask Auswählen uses the scaler to choose a 10x10 source area. SolidMask then shows
        ' that area in SecondPicContainer and hides the scaler.
        M.Modus.Text = "SolidMask"
        Assert.True(M.SecondPicContainer.Visible)
        Assert.False(M.Skalierer.Visible)
        Assert.Equal(New Size(10, 10), M.SecondPicContainer.Size)
        Drag(M, M.SecondPic, Point.Empty, New Point(40, 30))
        ' After SecondPic is dragged, the entry ends with the container's new location.
        Assert.Equal("SolidMask=0,0,10,10," & M.SecondPicContainer.Left & "," & M.SecondPicContainer.Top & vbCrLf, M.Ausgabe.Text)
        Assert.NotEqual(Point.Empty, M.SecondPicContainer.Location)
        M.Modus.Text = "Vertex/Offset"
        ' Returning to Vertex/Offset restores the vertex box, the offset and the scaler.
        Assert.True(M.KollisionspunkteBox.Enabled And M.Offset1.Visible And M.Skalierer.Visible)
    End Sub

    <Fact>
    Public Sub ZoomScalesTheViewButNotTheValues()
        LoadImage()
        M.Neu.PerformClick()
        Drag(M, Vertices(M)(0), Point.Empty, New Point(30, 40))
        Dim Before As String = M.Ausgabe.Text
        M.Zoom.Value = 3
        Raise(M.Zoom, "OnScroll")
        Assert.Equal(New Size(300, 180), M.MainPic.Size)
        ' At zoom 3 the vertex point 30,40 becomes 90,120. Less 8 on each axis, that gives the
        ' marker location 82,112.
        Assert.Equal(New Point(82, 112), Vertices(M)(0).Location)
        M.UpdateAusgabe()
        ' Zoom changes only the view, so the recomputed output matches the text from before
        ' zooming.
        Assert.Equal(Before, M.Ausgabe.Text)
    End Sub

    <Fact>
    Public Sub AktivDecidesPerModeWhatDefcoreAnzeigenWrites()
        LoadImage()
        M.Modus.Text = "Picture"
        M.Modus.Text = "Collection"
        ' Picture and Collection both got entries by being visited. Clearing ShowInDefcore while
        ' in Collection leaves that entry out of Defcore, and Entrance was never visited, so it
        ' has no entry.
        M.ShowInDefcore.Checked = False
        Dim Text As String = DefcoreText(M)
        Assert.Contains("Picture=0,0,100,60", Text)
        Assert.DoesNotContain("Collection=", Text)
        Assert.DoesNotContain("Entrance=", Text)
    End Sub

    <Fact>
    Public Sub SpeichernUnterWritesTheProjectFileAndSpeichernRewritesIt()
        LoadImage()
        M.Neu.PerformClick()
        Dim Path As String = IO.Path.GetTempFileName() & ".vmf"
        Assert.True(Answer(Path, "Save", AddressOf M.SaveUnder.PerformClick))
        Dim Lines As String() = IO.File.ReadAllLines(Path)
        ' After the first line, the file holds scaler 100,60 and offset 50,30, followed by False.
        Assert.Equal({"100", "60", "50", "30", "False"}, Lines.Skip(1).Take(5))
        Assert.Equal({"Vertex: 0", "1", "1", "20", "False", "0"}, Lines.Skip(34))
        M.Neu.PerformClick()
        ' Speichern reuses the known path without a dialog. One more vertex adds six lines, so 40
        ' lines become 46.
        Assert.False(Answer(Path, "Save", AddressOf M.Save.PerformClick))
        Assert.Equal(46, IO.File.ReadAllLines(Path).Length)
    End Sub

    <Fact>
    Public Sub LadenReadsAProjectBackToTheSameDefcore()
        LoadImage()
        M.Modus.Text = "TopFace Auswählen"
        Drag(M, M.Skalierer, Point.Empty, New Point(20, 10))
        M.Modus.Text = "Vertex/Offset"
        Drag(M, M.Offset1, Point.Empty, New Point(20, 10))
        M.Neu.PerformClick()
        M.Neu.PerformClick()
        M.Pref.PerformClick()
        With Application.OpenForms.OfType(Of Eigenschaften).Single()
            .VertexName.Text = "Kopf"
            ' With bitmask output and CNAT_Top, this second vertex's CNAT is written as the number
            ' 4, which gives VertexCNAT=0,4.
            .Bitmaskenausgabe.Checked = True
            .CNAT_Top.Checked = True
            .OK.PerformClick()
        End With
        Drag(M, M.ActiveVertex, Point.Empty, New Point(30, 5))
        Dim Path As String = IO.Path.GetTempFileName() & ".vmf"
        Answer(Path, "Save", AddressOf M.SaveUnder.PerformClick)
        Dim Before As String = DefcoreText(M)
        Dim Loaded As Main = NewMain()
        Assert.True(Answer(Path, "Open", AddressOf Loaded.LoadData.PerformClick))
        Assert.Equal({"Vertex: 0", "Kopf"}, Loaded.VTexListe.Items.Cast(Of String))
        ' A fresh Main loading the saved file must produce the same Defcore text, including names,
        ' the TopFace area and the dragged offset and vertex.
        Assert.Equal(Before, DefcoreText(Loaded))
        Assert.Contains("TopFace=0,0,20,10,0,0", Before)
        Assert.Contains("VertexCNAT=0,4", Before)
        ' Speichern after Löschen closes up the slots on Laden, and Neuer Vertex takes a free name.
        Loaded.VTexListe.SelectedIndex = 0
        Loaded.Delete.PerformClick()
        Loaded.Neu.PerformClick()
        Loaded.Save.PerformClick()
        Dim Again As Main = NewMain()
        Answer(Path, "Open", AddressOf Again.LoadData.PerformClick)
        Again.Neu.PerformClick()
        ' Kopf survives, and the two vertices added around the save and reload get the names
        ' Vertex: 2 and Vertex: 3.
        Assert.Equal({"Kopf", "Vertex: 2", "Vertex: 3"}, Again.VTexListe.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub DefcoreAnzeigenShowsTheWholeTextAndOkReturnsToMain()
        LoadImage()
        M.LoadDef.PerformClick()
        Dim D As Defcore = Application.OpenForms.OfType(Of Defcore).Single()
        Assert.False(M.Enabled)
        ' The Defcore window adds a [Defcore] header before the same entries; with no vertex yet,
        ' it lists Vertices=0.
        Assert.StartsWith("[Defcore]" & vbCrLf & "Height=60" & vbCrLf & "Width=100" & vbCrLf & "Offset=-50,-30" & vbCrLf & "Vertices=0", D.Ausgabe.Text)
        D.OK.PerformClick()
        Assert.True(M.Enabled)
        ' OK closes the Defcore window and enables Main again.
        Assert.Empty(Application.OpenForms.OfType(Of Defcore))
    End Sub

    <Fact>
    Public Sub InfoOpensAboutVMAndOkReturnsToMain()
        M.HilfeToolStripMenuItem.PerformClick()
        Dim A As AboutVM = Application.OpenForms.OfType(Of AboutVM).Single()
        Assert.False(M.Enabled)
        Assert.Equal(My.Application.Info.Title, A.Titel.Text)
        A.OK.PerformClick()
        Assert.True(M.Enabled)
        ' OK disposes AboutVM rather than just hiding it.
        Assert.True(A.IsDisposed)
    End Sub

    <Fact>
    Public Sub BeendenAsksAndClosesOnlyOnYes()
        ' Beenden asks with a Yes/No box: No leaves Main open, and only Yes closes it.
        Assert.True(Answer(Nothing, "No", AddressOf M.BeendenToolStripMenuItem.PerformClick))
        Assert.False(M.IsDisposed)
        Assert.True(Answer(Nothing, "Yes", AddressOf M.BeendenToolStripMenuItem.PerformClick))
        Assert.True(M.IsDisposed)
    End Sub
End Class
