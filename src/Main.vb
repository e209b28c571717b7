''' <summary>
''' Main is the editor window. It loads a picture and lets the user drag a sizing handle, an offset
''' marker, collision vertices and several picture cutouts over it, then turns their positions into
''' defcore-style text. The selector Modus chooses which of these is being edited, and many methods
''' compare its text as a string, so every branch must use exactly the mode names listed in
''' Modus_SelectedIndexChanged. A drag starts when Drag stores the grabbed object in DragedObj and
''' starts DragTimer; the Tick handler then reads the cursor and moves that object until a MouseUp
''' hands DragTimer back to Drag as the "nothing dragged" marker. Vertices live in the fixed array
''' VertexList, indexed by their Nr, with deleted slots left as Nothing, while VTexListe holds only
''' the live ones in slot order; GetIndex and ChooseVertex translate between the two. SaveDatas and
''' LoadData_Click write and read the same line-by-line project format, so their field order must
''' stay in step.
''' </summary>
Public Class Main
    'Hauptmenu
    Private BildLocation As String
    ''' <summary>
    ''' Image opened from BildLocation; it becomes MainPic's background, and Zoom_Scroll multiplies
    ''' its size by the zoom to size MainPic and SecondPic, so Zoom_Scroll needs it set.
    ''' </summary>
    Private Bild As Image
    ''' <summary>
    ''' Path of the project file; LoadImage clears it, and while it is empty Save_Click goes through
    ''' SaveUnder_Click to ask for one.
    ''' </summary>
    Private SavePlace As String
    'PicDimension
    Private TitlePic As New Bildausschnitt
    'SolidMask
    Private SolidMaskAusschnitt As New Bildausschnitt
    ''' <summary>
    ''' Position of the SolidMask overlay in image pixels. Move_SecPic sets it after dividing by the
    ''' zoom, Zoom_Scroll multiplies it by the zoom again to place SecondPicContainer, and it is
    ''' written as the last two numbers of the SolidMask line.
    ''' </summary>
    Private SolidMask As Point
    'Entrance
    Private Entrance As New Bildausschnitt
    'Collection
    Private Collection As New Bildausschnitt
    'TopFace
    Private TopFaceAusschnitt As New Bildausschnitt
    ''' <summary>
    ''' Same role as SolidMask, for the TopFace overlay and the last two numbers of the TopFace
    ''' line.
    ''' </summary>
    Private TopFace As Point
    'Defore Showen
    Private Showen(5) As Boolean
    'Verschaltungs Darstellung
    Private DragedObj As Object
    ''' <summary>
    ''' Distance between the cursor and the point where the dragged control was grabbed. Drag
    ''' measures it once, and Move_Pic and Move_SecPic subtract it on every tick so the picture
    ''' keeps its grip instead of jumping to the cursor.
    ''' </summary>
    Private DragPoint As Point
    'Vertex Neu erstellen
    Public ActiveVertex As Vertex
    ''' <summary>
    ''' Vertex slots 0 to 9999, indexed by each vertex's Nr. A deleted vertex leaves Nothing in its
    ''' slot, and that slot is not refilled until LoadImage clears the array, so the loops here walk
    ''' the slots and skip Nothing.
    ''' </summary>
    Private VertexList(9999) As Vertex
    ''' <summary>
    ''' Next free slot in VertexList; it only grows as vertices are created or loaded and drops back
    ''' to 0 only in LoadImage, so it also bounds the loops over the slots.
    ''' </summary>
    Private VNr As Integer
    ''' <summary>
    ''' DragTimer doubles as the "nothing is dragged" marker in DragedObj, so it is put there before
    ''' any mouse event can reach the timer handler.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DragedObj = DragTimer
        VNr = 0
    End Sub
    ''' <summary>
    ''' Asks for a picture file and, once it loads, resets the whole project to it through
    ''' LoadImage.
    ''' </summary>
    Private Sub LoadPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadPic.Click
        Dim OPD As New OpenFileDialog

        OPD.Filter = "PNG Datei (32-bit)|*.png|BMP Datei (16-bit)|*.bmp|Alle Dateien|*.*"

        OPD.Title = "Wähle eine Bilddatei"
        ' The string NOTHING is the default handed to GetValue, so it comes back when the registry
        ' value is missing, and the dialog's initial directory is then left untouched.
        Dim REGPATH As String = "NOTHING"
        Try
            ' A failing registry read only shows a message; the dialog still opens.
            REGPATH = My.Computer.Registry.GetValue( _
            "HKEY_CURRENT_USER\Software\RedWolf Design\Clonk Rage\General", _
            "Logpath", _
            "NOTHING")
        Catch Ex As Exception
            MsgBox("Registry Fehler: " & Ex.Message)
        End Try

        If REGPATH <> "NOTHING" Then OPD.InitialDirectory = REGPATH

        Try
            If OPD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                BildLocation = OPD.FileName
                Bild = Image.FromFile(OPD.FileName)
                ' LoadImage runs only after the file has opened as an image, so a failed pick
                ' leaves the current picture, cutouts and vertices as they were.
                LoadImage()
            End If
        Catch Ex As Exception
            MsgBox("Bild Laden Fehler: " & Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Puts every piece of project state back to its default for the newly loaded Bild: controls
    ''' enabled, mode and output reset, zoom 1, each of the five cutouts covering the whole image at
    ''' 0,0, all vertices removed and no save path. LoadData_Click calls it before reading the
    ''' project values, so those values overwrite these defaults.
    ''' </summary>
    Sub LoadImage()
        'Enable all options and stuff
        KollisionspunkteBox.Enabled = True
        ZoomBox.Enabled = True
        ModusBox.Enabled = True
        ScrollPanel.Enabled = True
        Save.Enabled = True
        SaveUnder.Enabled = True
        LoadDef.Enabled = True
        'Reset the mode to VertexText and clean the output
        Modus.Text = "Vertex/Offset"
        Ausgabe.Text = ""
        'Reset zoom
        Zoom.Value = 1
        'Set the picture. The previous one is disposed, so its file is no longer kept open.
        If MainPic.BackgroundImage IsNot Nothing Then MainPic.BackgroundImage.Dispose()
        MainPic.BackgroundImage = Bild
        Dim P_Bild_Size As Size = Bild.Size
        ' At zoom 1 the picture control has the image's own pixel size; Zoom_Scroll later
        ' multiplies it.
        MainPic.Size = P_Bild_Size
        'Set default Values for the PicProps
        'Picture Dimension
        TitlePic.SetSize(P_Bild_Size, Zoom.Value)
        TitlePic.SetPos(New Point, Zoom.Value)
        'Entrance
        Entrance.SetSize(P_Bild_Size, Zoom.Value)
        Entrance.SetPos(New Point, Zoom.Value)
        'Collection
        Collection.SetSize(P_Bild_Size, Zoom.Value)
        Collection.SetPos(New Point, Zoom.Value)
        'SolidMask
        SolidMaskAusschnitt.SetPos(New Point, Zoom.Value)
        SolidMaskAusschnitt.SetSize(P_Bild_Size, Zoom.Value)
        SecondPicContainer.Location = SolidMask
        SolidMask = New Point
        'TopFace
        TopFaceAusschnitt.SetPos(New Point, Zoom.Value)
        TopFaceAusschnitt.SetSize(P_Bild_Size, Zoom.Value)
        TopFace = New Point
        'Skaliere die Controller um auf die Größe zu passen
        ScaleTo(P_Bild_Size)
        'Vertexliste löschen
        Dim Icount As Integer
        ' Disposing each vertex control also takes it off MainPic; only slots below VNr can hold
        ' one.
        For Icount = 0 To VNr - 1
            If VertexList(Icount) IsNot Nothing Then VertexList(Icount).Dispose()
            VertexList(Icount) = Nothing
        Next
        ' Slot numbering restarts at 0, so the next vertex created or loaded gets Nr 0.
        VNr = 0
        'Liste leeren
        VTexListe.Items.Clear()
        'Kein Speicherort angebeben
        SavePlace = ""
    End Sub
    ''' <summary>
    ''' Sizes the visible container to the image, capped at 425 by 225 screen pixels, puts the
    ''' sizing handle Skalierer at its corner and puts Offset1 in its middle.
    ''' </summary>
    Sub ScaleTo(ByVal Big As Size)
        'Check if to big
        If Big.Width >= 425 Then Big.Width = 425
        If Big.Height >= 225 Then Big.Height = 225
        'Resize controller to fit
        PicContainer.Size = Big
        Skalierer.SetPosition(PicContainer.Size, Zoom.Value)
        ' Halving goes through a Double and back to Integer, which rounds halves to even: 425
        ' becomes 212 and 100 becomes 50, so in that example Offset1 starts at 212,50.
        Big.Height /= 2
        Big.Width /= 2
        Offset1.SetPos(Big, Zoom.Value, True)
        ' Offset1's location is read back from GetPos, so the control sits where its stored value
        ' puts it at the current zoom.
        Offset1.Location = Offset1.GetPos(Zoom.Value)
    End Sub
    ''' <summary>
    ''' Starts or stops a drag. Passing DragTimer stops it and refreshes the output; any other
    ''' control becomes DragedObj, and the timer moves it on each tick until a MouseUp passes
    ''' DragTimer again.
    ''' </summary>
    Sub Drag(ByRef Obj As Object)
        If Obj Is DragTimer Then
            DragedObj = DragTimer
            DragTimer.Enabled = False
            UpdateAusgabe()
            Exit Sub
        Else
            ' Cursor.Position is in screen coordinates. Subtracting the panel and container
            ' locations, the form's Left plus 4, its Top plus the menu height and the picture
            ' location leaves the grab point inside the picture.
            DragPoint = Cursor.Position - ScrollPanel.Location - PicContainer.Location
            DragPoint.X -= ((Left + 4) + MainPic.Location.X)
            DragPoint.Y -= ((Top + Hauptmenu.Size.Height) + MainPic.Location.Y)
            ' In the two overlay modes the grab point is measured inside SecondPicContainer, which
            ' Move_SecPic then moves.
            If Modus.Text = "SolidMask" Or Modus.Text = "TopFace" Then
                DragPoint.X -= SecondPicContainer.Location.X
                DragPoint.Y -= SecondPicContainer.Location.Y
            End If
            DragedObj = Obj
            ' The timer polls Cursor.Position instead of relying on mouse-move events of the
            ' grabbed control, so the drag continues while the cursor is outside that control.
            DragTimer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Moves DragedObj to the cursor on each tick. The picture and the overlay have their own
    ''' routines. Skalierer, Offset1 and the active vertex share the clamping below and then differ
    ''' in what they store.
    ''' </summary>
    Private Sub DragTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DragTimer.Tick
        ' DragTimer in DragedObj means no drag is running.
        If DragedObj Is DragTimer Then Exit Sub
        If DragedObj Is MainPic Then
            Move_Pic()
            Exit Sub
        ElseIf DragedObj Is SecondPic Then
            Move_SecPic()
            Exit Sub
        End If
        'Skalierer folgt geraden positionen
        Dim P_Point As New Point
        ' Cursor position relative to PicContainer, built from the same form offsets as Drag but
        ' without subtracting DragPoint.
        P_Point = Cursor.Position - ScrollPanel.Location - PicContainer.Location
        P_Point.X = P_Point.X - (Left + 4)
        P_Point.Y = P_Point.Y - (Top + Hauptmenu.Size.Height)
        'Skalierer darf nicht außerhalb des Containers kommen
        'X
        If P_Point.X <= 0 Then P_Point.X = 0
        ' The point is kept between 0 and the form's width minus the container's X. Example: with
        ' a form 600 wide and the container at X 20, X stays within 0 to 580.
        If P_Point.X >= Size.Width - PicContainer.Location.X Then P_Point.X = Size.Width - PicContainer.Location.X
        'Y
        If P_Point.Y <= 0 Then P_Point.Y = 0
        ' The lower limit also leaves room for twice the InfoBoard height below the container.
        If P_Point.Y >= Size.Height - PicContainer.Location.Y - InfoBoard.Size.Height * 2 Then P_Point.Y = (Size.Height - PicContainer.Location.Y - InfoBoard.Size.Height * 2)
        'Skalierer darf nicht kleiner als "1;1" sein
        If DragedObj Is Skalierer Then
            ' Before the container location is added, the handle's point is at least Zoom.Value,
            ' which is one image pixel on screen; at zoom 4 the smallest X and Y are 4.
            If P_Point.Y <= Zoom.Value Then P_Point.Y = Zoom.Value
            If P_Point.X <= Zoom.Value Then P_Point.X = Zoom.Value
        End If
        If DragedObj Is Offset1 Or DragedObj Is ActiveVertex Then
            ' Offset1 and a vertex may not leave the zoomed picture, so their point is capped at
            ' MainPic's size.
            If P_Point.Y >= MainPic.Size.Height Then P_Point.Y = MainPic.Size.Height
            If P_Point.X >= MainPic.Size.Width Then P_Point.X = MainPic.Size.Width
        End If
        Dim New_P_Point As New Point
        ' PicContainer's location is added back before the point is handed to SetPosition or
        ' SetSize.
        New_P_Point = P_Point + PicContainer.Location
        If DragedObj Is Skalierer Then
            'Post-Validate
            If Modus.Text = "Vertex/Offset" Then
                ' In Vertex/Offset mode, and in any mode not matched below, the handle only stores
                ' its position; execution then goes on to the shared block after the If chain.
                DragedObj.SetPosition(New_P_Point, Zoom.Value)
            ElseIf Modus.Text = "Picture" Then
                'Zeige Bildinformationen an
                TitlePic.SetSize(New_P_Point, Zoom.Value)
                ' The handle is moved to the corner position the cutout reports for its stored
                ' size, not left at the raw cursor point.
                Skalierer.Location = TitlePic.GetSize(Zoom.Value)
                Dim P_Pixel_Size As New Size
                ' GetSizeValue is in image pixels, so multiplying by the zoom gives the screen size.
                ' Example: width 12 at zoom 3 gives 36.
                P_Pixel_Size.Width = TitlePic.GetSizeValue.Width * Zoom.Value
                P_Pixel_Size.Height = TitlePic.GetSizeValue.Height * Zoom.Value
                PicContainer.Size = P_Pixel_Size
                ' The cutout's size is shown in image pixels, not in screen pixels.
                ShowKoord(TitlePic.GetSizeValue)
                Exit Sub
            ElseIf Modus.Text = "SolidMask Auswählen" Then
                ' The remaining cutout branches repeat the Picture steps, each for its own
                ' Bildausschnitt.
                SolidMaskAusschnitt.SetSize(New_P_Point, Zoom.Value)
                Skalierer.Location = SolidMaskAusschnitt.GetSize(Zoom.Value)
                Dim P_Pixel_Size As New Size
                P_Pixel_Size.Width = SolidMaskAusschnitt.GetSizeValue.Width * Zoom.Value
                P_Pixel_Size.Height = SolidMaskAusschnitt.GetSizeValue.Height * Zoom.Value
                PicContainer.Size = P_Pixel_Size
                ShowKoord(SolidMaskAusschnitt.GetSizeValue)
                Exit Sub
            ElseIf Modus.Text = "Entrance" Then
                Entrance.SetSize(New_P_Point, Zoom.Value)
                Skalierer.Location = Entrance.GetSize(Zoom.Value)
                Dim P_Pixel_Size As New Size
                P_Pixel_Size.Width = Entrance.GetSizeValue.Width * Zoom.Value
                P_Pixel_Size.Height = Entrance.GetSizeValue.Height * Zoom.Value
                PicContainer.Size = P_Pixel_Size
                ShowKoord(Entrance.GetSizeValue)
                Exit Sub
            ElseIf Modus.Text = "Collection" Then
                Collection.SetSize(New_P_Point, Zoom.Value)
                Skalierer.Location = Collection.GetSize(Zoom.Value)
                Dim P_Pixel_Size As New Size
                P_Pixel_Size.Width = Collection.GetSizeValue.Width * Zoom.Value
                P_Pixel_Size.Height = Collection.GetSizeValue.Height * Zoom.Value
                PicContainer.Size = P_Pixel_Size
                ShowKoord(Collection.GetSizeValue)
                Exit Sub
            ElseIf Modus.Text = "TopFace Auswählen" Then
                TopFaceAusschnitt.SetSize(New_P_Point, Zoom.Value)
                Skalierer.Location = TopFaceAusschnitt.GetSize(Zoom.Value)
                Dim P_Pixel_Size As New Size
                P_Pixel_Size.Width = TopFaceAusschnitt.GetSizeValue.Width * Zoom.Value
                P_Pixel_Size.Height = TopFaceAusschnitt.GetSizeValue.Height * Zoom.Value
                PicContainer.Size = P_Pixel_Size
                ShowKoord(TopFaceAusschnitt.GetSizeValue)
                Exit Sub
            End If
            ' Shared block for the handle in Vertex/Offset and unmatched modes: the container is
            ' resized to the handle's value times the zoom. Example: value 30,20 at zoom 2 gives a
            ' 60 by 40 container.
            Dim P_Pixel_Size2 As New Size
            P_Pixel_Size2.Height = Skalierer.GetValue().Y * Zoom.Value
            P_Pixel_Size2.Width = Skalierer.GetValue().X * Zoom.Value
            PicContainer.Size = P_Pixel_Size2
            ' DragedObj is typed Object, so GetValue and SetPosition here are resolved at run time
            ' by late binding.
            ShowKoord(DragedObj.GetValue)
        ElseIf DragedObj Is Offset1 Then
            'Post-/Validate
            DragedObj.SetPosition(New_P_Point, Zoom.Value)
            ShowKoord(DragedObj.GetValue)
            'Vertex
        ElseIf DragedObj Is ActiveVertex Then
            'Post-/Validate
            DragedObj.SetPosition(New_P_Point, Zoom.Value)
            Dim V_Point As New Point
            ' A vertex is shown relative to Offset1, the same way it is written to the VertexX and
            ' VertexY lists. Example: vertex 20,30 with offset 10,12 shows X:10 Y:18.
            V_Point.X = DragedObj.GetValue.X - Offset1.GetValue.X
            V_Point.Y = DragedObj.GetValue.y - Offset1.GetValue.Y
            ShowKoord(V_Point)
        End If
    End Sub
    ''' <summary>
    ''' Moves the whole picture under the fixed container while a cutout mode is active, so the
    ''' container frames the part of the image that forms the cutout; the new position is handed to
    ''' the cutout of the current mode.
    ''' </summary>
    Sub Move_Pic()
        Dim New_P_Point As New Point
        'Den Ort an dem die Pointers anfangen erfassen
        New_P_Point = Cursor.Position 'Reads the Cursor Positon 
        New_P_Point.X -= (Left + 4)
        New_P_Point.Y -= ((Top + Hauptmenu.Size.Height) - 4)
        New_P_Point -= ScrollPanel.Location
        'Minus das Loch zwischen Maussymbol und den Ort an dem der Pic angefasst wurde
        New_P_Point -= DragPoint
        'Pic darf nicht aus dem Bild fahren
        If New_P_Point.X < (Zoom.Value - MainPic.Width) Then New_P_Point.X = Zoom.Value - MainPic.Width
        If New_P_Point.Y < (Zoom.Value - MainPic.Height) Then New_P_Point.Y = Zoom.Value - MainPic.Height
        If New_P_Point.X > (PicContainer.Width - Zoom.Value) Then New_P_Point.X = PicContainer.Width - Zoom.Value
        If New_P_Point.Y > (PicContainer.Height - Zoom.Value) Then New_P_Point.Y = PicContainer.Height - Zoom.Value
        ' Only the five cutout modes store the position; in any other mode the computed point is
        ' dropped.
        If Modus.Text = "Picture" Then
            TitlePic.SetPosition(New_P_Point, Zoom.Value)
        ElseIf Modus.Text = "SolidMask Auswählen" Then
            SolidMaskAusschnitt.SetPosition(New_P_Point, Zoom.Value)
        ElseIf Modus.Text = "Entrance" Then
            Entrance.SetPosition(New_P_Point, Zoom.Value)
        ElseIf Modus.Text = "Collection" Then
            Collection.SetPosition(New_P_Point, Zoom.Value)
        ElseIf Modus.Text = "TopFace Auswählen" Then
            TopFaceAusschnitt.SetPosition(New_P_Point, Zoom.Value)
        End If
    End Sub
    ''' <summary>
    ''' Moves the overlay container over the picture in SolidMask or TopFace mode and stores its
    ''' position, in image pixels, in the field of that name.
    ''' </summary>
    Sub Move_SecPic()
        Dim New_P_Point As New Point
        'Den Ort an dem die Pointers anfangen erfassen
        New_P_Point = Cursor.Position 'Reads the Cursor Positon 
        New_P_Point.X -= (Left + 4)
        New_P_Point.Y -= ((Top + Hauptmenu.Size.Height) - 4)
        New_P_Point -= ScrollPanel.Location
        'Minus das Loch zwischen Maussymbol und den Ort an dem der Pic angefasst wurde
        New_P_Point -= DragPoint
        'Pic darf nicht aus dem Bild fahren
        Dim Teil As Bildausschnitt = If(Modus.Text = "TopFace", TopFaceAusschnitt, SolidMaskAusschnitt)
        ' The limits work as in Move_Pic but are measured against the overlay cutout's size times
        ' the zoom. TopFace mode takes that size from TopFaceAusschnitt; every other mode takes it
        ' from SolidMaskAusschnitt.
        If New_P_Point.X < (Zoom.Value - Teil.GetSizeValue.Width * Zoom.Value) Then New_P_Point.X = Zoom.Value - Teil.GetSizeValue.Width * Zoom.Value
        If New_P_Point.Y < (Zoom.Value - Teil.GetSizeValue.Height * Zoom.Value) Then New_P_Point.Y = Zoom.Value - Teil.GetSizeValue.Height * Zoom.Value
        If New_P_Point.X > (PicContainer.Width - Zoom.Value) Then New_P_Point.X = PicContainer.Width - Zoom.Value
        If New_P_Point.Y > (PicContainer.Height - Zoom.Value) Then New_P_Point.Y = PicContainer.Height - Zoom.Value
        'Convert into picture koord
        New_P_Point.X /= Zoom.Value
        New_P_Point.Y /= Zoom.Value
        ' Only the two overlay modes store the point.
        If Modus.Text = "SolidMask" Then
            SolidMask = New_P_Point
        ElseIf Modus.Text = "TopFace" Then
            TopFace = New_P_Point
        End If
        'Convert into pixel again
        New_P_Point.X *= Zoom.Value
        New_P_Point.Y *= Zoom.Value
        SecondPicContainer.Location = New_P_Point
    End Sub
    Sub ShowKoord(ByVal P As Point)
        PosInfo.Text = "X:" & P.X & " Y:" & P.y
    End Sub
    Sub ShowZoom(ByVal P As Integer)
        PosInfo.Text = "Zoom: x" & P
    End Sub
    ''' <summary>
    ''' Lays out all controls again for the current zoom and mode from the values stored in the
    ''' cutouts, Skalierer, Offset1 and the vertices. Mode changes and project loading call it for
    ''' the same reason.
    ''' </summary>
    Private Sub Zoom_Scroll() Handles Zoom.Scroll
        If Zoom.Enabled = False Then Exit Sub
        'Losing Quallity
        MainPic.Visible = False
        SecondPic.Visible = False
        ShowZoom(Zoom.Value)
        ' Sizes come from Bild, so an image must be loaded before this runs.
        Dim P_Pixel_Size As Size = Bild.Size
        P_Pixel_Size.Height *= Zoom.Value
        P_Pixel_Size.Width *= Zoom.Value
        MainPic.Size = P_Pixel_Size
        SecondPic.Size = P_Pixel_Size
        ' In Vertex/Offset mode the handle, the container, Offset1 and every live vertex are
        ' placed from their stored values at the new zoom.
        If Modus.Text = "Vertex/Offset" Then
            Skalierer.Location = Skalierer.GetPos(Zoom.Value)
            P_Pixel_Size.Height = Skalierer.GetValue.Y * Zoom.Value
            P_Pixel_Size.Width = Skalierer.GetValue.X * Zoom.Value
            PicContainer.Size = P_Pixel_Size
            Offset1.Location = Offset1.GetPos(Zoom.Value)
            Dim Icount As Integer
            For Icount = 0 To VNr - 1
                ' Slots left Nothing by deletion are skipped.
                If VertexList(Icount) Is Nothing = False Then VertexList(Icount).Location = VertexList(Icount).GetPos(Zoom.Value)
            Next
        ElseIf Modus.Text = "Picture" Then
            ' In a cutout mode the container takes the cutout's size times the zoom, and the
            ' picture is shifted to the cutout's stored position, so the same part of the image
            ' stays in view. Example: a 16 by 8 cutout at zoom 3 gives a 48 by 24 container.
            Skalierer.Location = TitlePic.GetSize(Zoom.Value)
            Dim P_Pixel_Size2 As Size = TitlePic.GetSizeValue
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            PicContainer.Size = P_Pixel_Size2
            MainPic.Location = TitlePic.GetPos(Zoom.Value)
        ElseIf Modus.Text = "SolidMask Auswählen" Then
            Skalierer.Location = SolidMaskAusschnitt.GetSize(Zoom.Value)
            Dim P_Pixel_Size2 As Size = SolidMaskAusschnitt.GetSizeValue
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            PicContainer.Size = P_Pixel_Size2
            MainPic.Location = SolidMaskAusschnitt.GetPos(Zoom.Value)
        ElseIf Modus.Text = "SolidMask" Then
            ' In SolidMask mode the main container follows the handle's stored value.
            ' SecondPicContainer is sized to the cutout, shows SecondPic shifted to the cutout
            ' position and is placed at the stored SolidMask point.
            Skalierer.Location = Skalierer.GetPos(Zoom.Value)
            P_Pixel_Size.Height = Skalierer.GetValue.Y * Zoom.Value
            P_Pixel_Size.Width = Skalierer.GetValue.X * Zoom.Value
            PicContainer.Size = P_Pixel_Size
            'Second Pic Size
            Dim P_Pixel_Size2 As Size = SolidMaskAusschnitt.GetSizeValue
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            SecondPicContainer.Size = P_Pixel_Size2
            SecondPic.Location = SolidMaskAusschnitt.GetPos(Zoom.Value)
            ' The image-pixel point goes into a Size only to reuse its Width and Height fields.
            ' Example: SolidMask 5,7 at zoom 2 puts the overlay at 10,14.
            P_Pixel_Size2 = SolidMask
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            SecondPicContainer.Location = P_Pixel_Size2
            ' SecondPic is given the same Image object as MainPic, so both show the loaded
            ' picture.
            SecondPic.BackgroundImage = MainPic.BackgroundImage
        ElseIf Modus.Text = "Entrance" Then
            Skalierer.Location = Entrance.GetSize(Zoom.Value)
            Dim P_Pixel_Size2 As Size = Entrance.GetSizeValue
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            PicContainer.Size = P_Pixel_Size2
            MainPic.Location = Entrance.GetPos(Zoom.Value)
        ElseIf Modus.Text = "Collection" Then
            Skalierer.Location = Collection.GetSize(Zoom.Value)
            Dim P_Pixel_Size2 As Size = Collection.GetSizeValue
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            PicContainer.Size = P_Pixel_Size2
            MainPic.Location = Collection.GetPos(Zoom.Value)
        ElseIf Modus.Text = "TopFace Auswählen" Then
            Skalierer.Location = TopFaceAusschnitt.GetSize(Zoom.Value)
            Dim P_Pixel_Size2 As Size = TopFaceAusschnitt.GetSizeValue
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            PicContainer.Size = P_Pixel_Size2
            MainPic.Location = TopFaceAusschnitt.GetPos(Zoom.Value)
        ElseIf Modus.Text = "TopFace" Then
            ' TopFace takes the same steps as SolidMask, with TopFaceAusschnitt and the TopFace
            ' point.
            Skalierer.Location = Skalierer.GetPos(Zoom.Value)
            P_Pixel_Size.Height = Skalierer.GetValue.Y * Zoom.Value
            P_Pixel_Size.Width = Skalierer.GetValue.X * Zoom.Value
            PicContainer.Size = P_Pixel_Size
            'Second Pic Size
            Dim P_Pixel_Size2 As Size = TopFaceAusschnitt.GetSizeValue
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            SecondPicContainer.Size = P_Pixel_Size2
            SecondPic.Location = TopFaceAusschnitt.GetPos(Zoom.Value)
            P_Pixel_Size2 = TopFace
            P_Pixel_Size2.Width *= Zoom.Value
            P_Pixel_Size2.Height *= Zoom.Value
            SecondPicContainer.Location = P_Pixel_Size2
            SecondPic.BackgroundImage = MainPic.BackgroundImage
        End If
        MainPic.Visible = True
        SecondPic.Visible = True
    End Sub

    ''' <summary>
    ''' Pressing Offset1 starts dragging it, and releasing it ends the drag.
    ''' </summary>
    Private Sub Offset1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Offset1.MouseDown
        Drag(Offset1)
    End Sub
    Private Sub Offset1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Offset1.MouseUp
        Drag(DragTimer)
    End Sub

    ''' <summary>
    ''' Puts Offset1 in the middle of the area the handle spans, or in the middle of the picture on
    ''' an axis where that point lies outside it.
    ''' </summary>
    Private Sub Offset1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Offset1.MouseDoubleClick
        Dim New_P_Point As New Point
        'Offset to center
        New_P_Point.X = Skalierer.GetValue().X / 2 * Zoom.Value
        New_P_Point.Y = Skalierer.GetValue().Y / 2 * Zoom.Value
        'Card at rand
        If New_P_Point.X > MainPic.Size.Width Then New_P_Point.X = MainPic.Size.Width / 2
        If New_P_Point.Y > MainPic.Size.Height Then New_P_Point.Y = MainPic.Size.Height / 2
        'moving 
        Offset1.SetPosition(New_P_Point, Zoom.Value)
        'And show.
        ShowKoord(DragedObj.GetValue)
    End Sub

    ''' <summary>
    ''' Pressing the handle starts dragging it, and releasing it ends the drag.
    ''' </summary>
    Private Sub Skalierer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Skalierer.MouseDown
        Drag(Skalierer)
    End Sub
    Private Sub Skalierer_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Skalierer.MouseUp
        Drag(DragTimer)
    End Sub

    ''' <summary>
    ''' Makes NewActive the highlighted vertex and selects its entry in VTexListe.
    ''' </summary>
    Sub ChooseVertex(ByVal NewActive As Vertex)
        ' On the first call there is no previous vertex, so the new one stands in for it and is
        ' unchosen, then chosen again.
        If ActiveVertex Is Nothing Then ActiveVertex = NewActive
        ActiveVertex.Choose(False)
        ActiveVertex = NewActive
        ActiveVertex.Choose(True)
        'Select in list too: its entry follows those of the live vertices in the slots before it
        VTexListe.SelectedIndex = VertexList.Take(ActiveVertex.Nr).Count(Function(V) V IsNot Nothing)
    End Sub
    ''' <summary>
    ''' Creates a vertex control at 1,1 with friction 20 in the next free slot, lists it, makes it
    ''' active and refreshes the output.
    ''' </summary>
    Private Sub Neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Neu.Click
        ' When 26 slots have been used, the user only gets a warning, and the vertex is still
        ' created.
        If VNr = 26 Then
            MsgBox("Clonk akzeptiert nur ungefähr 25 Kollisionspunkte pro Objekt! Das Programm kann zwar mehr verwalten, allerdings wird empfohlen das zu berücksichtigen.", MsgBoxStyle.Information)
        ElseIf VNr = 9999 Then
            ' At 9999 creation stops. Deleted slots count too, because only LoadImage ever lowers
            ' VNr.
            MsgBox("Das Programm kann nur 1000 Kollisionspunkte verwalten. Bitte Neustarten, falls schon zuviele gelöscht wurden.", MsgBoxStyle.Information)
            Exit Sub
        End If
        'Declare the current Point
        Dim P_Point As New Point
        'Creates new Vertex
        Dim NewVertex As New Vertex
        'Add Vertex to Vertex List
        VertexList(VNr) = NewVertex
        ' Name is also the text of the list entry. Laden puts the vertices into consecutive slots,
        ' so a loaded name may already carry VNr; the next number no entry carries is taken.
        Dim NameNr As Integer = VNr
        ' Example: with loaded names Vertex: 0 and Vertex: 2 and VNr 2, the new vertex is named
        ' Vertex: 3.
        While VTexListe.Items.Contains("Vertex: " & NameNr)
            NameNr += 1
        End While
        VertexList(VNr).Name = "Vertex: " & NameNr
        'Activate as Active Vertex
        If ActiveVertex Is Nothing Then ActiveVertex = NewVertex
        'Lets positions atleast overlap
        VTexListe.Items.Add("Vertex: " & NameNr)
        ' Nr ties the control to its slot; ChooseVertex counts the live slots before it to find
        ' the list entry.
        NewVertex.Nr = VNr
        NewVertex.Friction = 20
        ' Added as a child of MainPic, so its location is relative to the picture and it moves
        ' with it.
        MainPic.Controls.Add(VertexList(VNr))
        P_Point.X = 1
        P_Point.Y = 1
        VertexList(VNr).SetPosition(P_Point, Zoom.Value)
        VertexList(VNr).Show()
        VertexList(VNr).BringToFront()
        ' The slot and the list entry exist before ChooseVertex runs, so the index it computes
        ' points at the new entry.
        ChooseVertex(NewVertex)
        UpdateAusgabe()
        ' VNr moves on last, after every use of it as the new slot.
        VNr += 1
    End Sub
    ''' <summary>
    ''' Removes the vertex selected in VTexListe. GetIndex finds its slot, the control is disposed
    ''' and the slot set to Nothing, and then the list entry is removed; without a selection nothing
    ''' happens.
    ''' </summary>
    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete.Click
        Dim index As Integer
        If VTexListe.SelectedItem Is Nothing Then Exit Sub
        index = VTexListe.SelectedIndex
        Dim GetI As Integer = 0
        GetIndex(GetI, index)
        VertexList(GetI).Hide()
        VertexList(GetI).Dispose()
        ' The slot stays empty; later vertices keep their Nr, and VNr does not drop.
        VertexList(GetI) = Nothing
        VTexListe.Items.Remove(VTexListe.Items.Item(index))
        UpdateAusgabe()
    End Sub
    ''' <summary>
    ''' Clicking an entry makes its vertex the active one.
    ''' </summary>
    Private Sub VTexListe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTexListe.SelectedIndexChanged
        If VTexListe.SelectedItem Is Nothing Then Exit Sub
        Dim index As Integer
        index = VTexListe.SelectedIndex
        Dim GetI As Integer = 0
        GetIndex(GetI, index)
        ChooseVertex(VertexList(GetI))
    End Sub
    ''' <summary>
    ''' Finds the slot of the i-th live vertex, with k starting at 0. Empty slots are skipped, each
    ''' live slot counts i down, and the search ends on the live slot reached when i is 0. Example:
    ''' slots live, Nothing, live with i 1 end with k 2. i must be below the number of live
    ''' vertices.
    ''' </summary>
    Sub GetIndex(ByRef k As Integer, ByVal i As Integer)
        If VertexList(k) Is Nothing Then
            k += 1
        Else
            If i = 0 Then Exit Sub
            i -= 1
            k += 1
        End If
        ' The recursion goes one level deeper for each slot examined.
        GetIndex(k, i)
    End Sub



    ''' <summary>
    ''' Opens the Eigenschaften window when a vertex is selected and disables this form.
    ''' </summary>
    Private Sub Pref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pref.Click
        If VTexListe.SelectedItem Is Nothing Then Exit Sub

        Dim NewEigenschaften As New VertexManagerv.Eigenschaften
        NewEigenschaften.Init()
        NewEigenschaften.Show()
        NewEigenschaften.Activate()
        Me.Enabled = False
    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        If MsgBoxResult.Yes = MsgBox("Sicher das das Programm beendet werden soll?", MsgBoxStyle.YesNo, "Beenden?") Then Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the output box for the current mode: one defcore line for a cutout or overlay mode,
    ''' or the size, offset and vertex lines in Vertex/Offset mode.
    ''' </summary>
    Sub UpdateAusgabe()
        Dim StrText As String = ""
        If Modus.Text = "Picture" Then
            ' GetValue holds the picture position set by Move_Pic, which is zero or negative when
            ' the picture is pushed up or left. Negating it gives the top-left corner inside the
            ' image. Example: position -16,-8 gives Picture=16,8,...
            StrText = StrText & "Picture=" & TitlePic.GetValue.X * -1 & "," & TitlePic.GetValue.Y * -1 & "," & TitlePic.GetSizeValue.Width & "," & TitlePic.GetSizeValue.Height & vbCrLf
        ElseIf Modus.Text = "SolidMask Auswählen" Or Modus.Text = "SolidMask" Then
            ' In both SolidMask modes the overlay's image-pixel point is added as the fifth and
            ' sixth values.
            StrText = StrText & "SolidMask=" & SolidMaskAusschnitt.GetValue.X * -1 & "," & SolidMaskAusschnitt.GetValue.Y * -1 & "," & SolidMaskAusschnitt.GetSizeValue.Width & "," & SolidMaskAusschnitt.GetSizeValue.Height & "," & SolidMask.X & "," & SolidMask.Y & vbCrLf
        ElseIf Modus.Text = "Entrance" Then
            ' Entrance and Collection add Offset1's value to the cutout position before negating.
            ' Example: Entrance at -4,-6 with offset 10,12 gives -6,-6.
            StrText = StrText & "Entrance=" & (Offset1.GetValue.X + Entrance.GetValue.X) * -1 & "," & (Entrance.GetValue.Y + Offset1.GetValue.Y) * -1 & "," & Entrance.GetSizeValue.Width & "," & Entrance.GetSizeValue.Height & vbCrLf
        ElseIf Modus.Text = "Collection" Then
            StrText = StrText & "Collection=" & (Collection.GetValue.X + Offset1.GetValue.X) * -1 & "," & (Collection.GetValue.Y + Offset1.GetValue.Y) * -1 & "," & Collection.GetSizeValue.Width & "," & Collection.GetSizeValue.Height & vbCrLf
        ElseIf Modus.Text = "TopFace Auswählen" Or Modus.Text = "TopFace" Then
            StrText = StrText & "TopFace=" & TopFaceAusschnitt.GetValue.X * -1 & "," & TopFaceAusschnitt.GetValue.Y * -1 & "," & TopFaceAusschnitt.GetSizeValue.Width & "," & TopFaceAusschnitt.GetSizeValue.Height & "," & TopFace.X & "," & TopFace.Y & vbCrLf
        ElseIf Modus.Text = "Vertex/Offset" Then
            ' Height and Width are the handle's stored value; Offset is Offset1's value negated.
            StrText = StrText & "Height=" & Skalierer.GetValue().Y & vbCrLf
            StrText = StrText & "Width=" & Skalierer.GetValue().X & vbCrLf
            StrText = StrText & "Offset=" & Offset1.GetValue.X * -1 & "," & Offset1.GetValue.Y * -1 & vbCrLf
            ' Vertices counts the list entries, which match the live slots because creation,
            ' deletion, loading and LoadImage change both together.
            StrText = StrText & "Vertices=" & VTexListe.Items.Count & vbCrLf
            StrText = StrText & "VertexX="
            ' Each list walks the slots from 0, skipping Nothing, until it has written as many
            ' live vertices as there are list entries; a comma goes before every value but the
            ' first.
            Dim Count As Integer = VTexListe.Items.Count
            Dim I As Integer = 0
            Dim First As Boolean = False
            While Count > 0
                If Not VertexList(I) Is Nothing Then
                    If First Then StrText = StrText & ","
                    Count -= 1
                    ' Coordinates are written relative to Offset1, as the Tick handler shows them.
                    StrText = StrText & VertexList(I).GetValue.X - Offset1.GetValue.X
                    First = True
                End If
                I += 1
            End While
            StrText = StrText & vbCrLf & "VertexY="
            Count = VTexListe.Items.Count
            I = 0
            First = False
            While Count > 0
                If Not VertexList(I) Is Nothing Then
                    If First Then StrText = StrText & ","
                    Count -= 1
                    StrText = StrText & VertexList(I).GetValue.Y - Offset1.GetValue.Y
                    First = True
                End If
                I += 1
            End While
            StrText = StrText & vbCrLf & "VertexFriction="
            Count = VTexListe.Items.Count
            I = 0
            First = False
            While Count > 0
                If Not VertexList(I) Is Nothing Then
                    If First Then StrText = StrText & ","
                    Count -= 1
                    StrText = StrText & VertexList(I).Friction
                    First = True
                End If
                I += 1
            End While
            StrText = StrText & vbCrLf & "VertexCNAT="
            Count = VTexListe.Items.Count
            I = 0
            First = False
            While Count > 0
                If Not VertexList(I) Is Nothing Then
                    If First Then StrText = StrText & ","
                    Count -= 1
                    StrText = StrText & VertexList(I).GetCNAT()
                    ' For CNAT only a non-Nothing value sets the first-value flag, so no comma is
                    ' written before the first vertex that has a value.
                    If Not VertexList(I).GetCNAT() Is Nothing Then First = True
                End If
                I += 1
            End While
        End If
        Ausgabe.Text = StrText
    End Sub
   
    ''' <summary>
    ''' Switches the editing mode: everything is hidden and reset, the controls of the chosen mode
    ''' are shown, its Showen flag is set, and the layout and output are rebuilt.
    ''' </summary>
    Private Sub Modus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Modus.SelectedIndexChanged
        ' The vertex group is disabled for every mode except Vertex/Offset, which enables it again
        ' below.
        KollisionspunkteBox.Enabled = False
        'Deactivate
        Dim Count As Integer = 0
        ' Every live vertex and Offset1 are hidden, so only the chosen mode's controls come back.
        While Count < VNr
            If Not VertexList(Count) Is Nothing Then Active(VertexList(Count), False)
            Count += 1
        End While
        Active(Offset1, False)
        Dim Dflt_Point As New Point
        ' The picture goes back to the origin; in a cutout mode Zoom_Scroll moves it to the cutout
        ' position again.
        MainPic.Location = Dflt_Point
        MainPic.Cursor = Cursors.Default
        SecondPicContainer.Hide()
        Skalierer.Show()
        ' ShowInDefcore is enabled by default and locked only in Vertex/Offset mode.
        ShowInDefcore.Enabled = True
        ' The Vertex/Offset lines are always part of the defcore text, so its box is forced on and
        ' locked.
        If Modus.Text = "Vertex/Offset" Then
            KollisionspunkteBox.Enabled = True
            Count = 0
            While Count < VNr
                If Not VertexList(Count) Is Nothing Then Active(VertexList(Count), True)
                Count += 1
            End While
            Active(Offset1, True)
            ShowInDefcore.Enabled = False
            ShowInDefcore.Checked = True
        ElseIf Modus.Text = "Picture" Then
            MainPic.Cursor = Cursors.SizeAll
            ' Showen indices are 0 Picture, 1 SolidMask, 2 TopFace, 3 Entrance and 4 Collection.
            ' Entering a mode sets its flag, so a part once visited stays in LoadDef_Click's text
            ' until it is unchecked. When setting Checked changes the box,
            ' ShowInDefcore_CheckedChanged writes the same value back.
            Showen(0) = True
            ShowInDefcore.Checked = Showen(0)
        ElseIf Modus.Text = "SolidMask Auswählen" Then
            MainPic.Cursor = Cursors.SizeAll
            Showen(1) = True
            ShowInDefcore.Checked = Showen(1)
        ElseIf Modus.Text = "TopFace Auswählen" Then
            MainPic.Cursor = Cursors.SizeAll
            Showen(2) = True
            ShowInDefcore.Checked = Showen(2)
        ElseIf Modus.Text = "SolidMask" Then
            ' SolidMask and TopFace show the overlay and hide the handle, so the overlay is what
            ' gets dragged.
            SecondPicContainer.Show()
            Skalierer.Hide()
            Showen(1) = True
            ShowInDefcore.Checked = Showen(1)
        ElseIf Modus.Text = "Entrance" Then
            MainPic.Cursor = Cursors.SizeAll
            Showen(3) = True
            ShowInDefcore.Checked = Showen(3)
        ElseIf Modus.Text = "Collection" Then
            MainPic.Cursor = Cursors.SizeAll
            Showen(4) = True
            ShowInDefcore.Checked = Showen(4)
        ElseIf Modus.Text = "TopFace" Then
            SecondPicContainer.Show()
            Skalierer.Hide()
            Showen(2) = True
            ShowInDefcore.Checked = Showen(2)
        End If
        ' Zoom_Scroll lays out the controls for the new mode before the output is rebuilt.
        Zoom_Scroll()
        UpdateAusgabe()
    End Sub
    ''' <summary>
    ''' Shows and enables, or hides and disables, any control; Obj is Object, so Show, Hide and
    ''' Enabled are late bound.
    ''' </summary>
    Sub Active(ByRef Obj As Object, ByVal enable As Boolean)
        If enable Then
            Obj.Show()
            Obj.Enabled = True
        Else
            Obj.Hide()
            Obj.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The picture can be dragged only in the five cutout modes; in other modes MainPic stays
    ''' still.
    ''' </summary>
    Private Sub MainPic_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainPic.MouseDown
        If Modus.Text = "Picture" Or _
        Modus.Text = "Entrance" Or Modus.Text = "Collection" Or Modus.Text = "SolidMask Auswählen" Or Modus.Text = "TopFace Auswählen" Then
            Drag(MainPic)
        End If
    End Sub

    Private Sub MainPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainPic.MouseUp
        If Modus.Text = "Picture" Or Modus.Text = "Collection" Or _
        Modus.Text = "Entrance" Or Modus.Text = "SolidMask Auswählen" Or Modus.Text = "TopFace Auswählen" Then
            Drag(DragTimer)
        End If
    End Sub

    ''' <summary>
    ''' A press on the overlay starts a drag in any mode.
    ''' </summary>
    Private Sub SecondPic_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SecondPic.MouseDown
        Drag(SecondPic)
    End Sub

    Private Sub SecondPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SecondPic.MouseUp
        Drag(DragTimer)
    End Sub

    ''' <summary>
    ''' Saves to the known path, or asks for one first.
    ''' </summary>
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        If SavePlace = "" Then
            SaveUnder_Click()
        Else
            SaveDatas()
        End If
    End Sub
    ''' <summary>
    ''' Stores the checkbox in the Showen flag of the current mode, using the same index map as
    ''' Modus_SelectedIndexChanged; Vertex/Offset mode has no flag.
    ''' </summary>
    Private Sub ShowInDefcore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowInDefcore.CheckedChanged
        If Modus.Text = "Picture" Then
            Showen(0) = ShowInDefcore.Checked
        ElseIf Modus.Text = "SolidMask Auswählen" Then
            Showen(1) = ShowInDefcore.Checked
        ElseIf Modus.Text = "TopFace Auswählen" Then
            Showen(2) = ShowInDefcore.Checked
        ElseIf Modus.Text = "SolidMask" Then
            Showen(1) = ShowInDefcore.Checked
        ElseIf Modus.Text = "Entrance" Then
            Showen(3) = ShowInDefcore.Checked
        ElseIf Modus.Text = "Collection" Then
            Showen(4) = ShowInDefcore.Checked
        ElseIf Modus.Text = "TopFace" Then
            Showen(2) = ShowInDefcore.Checked
        End If
    End Sub

    ''' <summary>
    ''' Asks for a project path and saves there; the dialog result is not checked, only whether a
    ''' file name came back.
    ''' </summary>
    Private Sub SaveUnder_Click() Handles SaveUnder.Click
        Dim SVDG As New SaveFileDialog
        SVDG.Filter = "VertexManagerFile|*.vmf"
        SVDG.Title = "Projekt Speichern"
        SVDG.ShowDialog()
        If SVDG.FileName <> "" Then
            SavePlace = SVDG.FileName
            SaveDatas()
        End If
    End Sub
    ''' <summary>
    ''' Writes the project one value per line: image path, handle X and Y, Offset1 X and Y, then
    ''' flag, position and size for Picture, SolidMask, TopFace, Entrance and Collection, with the
    ''' overlay point after SolidMask and TopFace, then six lines per live vertex. LoadData_Click
    ''' reads the values back in exactly this order.
    ''' </summary>
    Sub SaveDatas()
        Dim StrText As String = ""
        'Picture
        StrText = BildLocation & vbCrLf
        'Scaler
        StrText = StrText & Skalierer.GetValue.X & vbCrLf
        StrText = StrText & Skalierer.GetValue.Y & vbCrLf
        'Offset
        StrText = StrText & Offset1.GetValue.X & vbCrLf
        StrText = StrText & Offset1.GetValue.Y & vbCrLf
        'TitelPic
        StrText = StrText & Showen(0).ToString & vbCrLf
        ' Raw stored values are saved here, not the negated ones used in the defcore text.
        StrText = StrText & TitlePic.GetValue.X & vbCrLf
        StrText = StrText & TitlePic.GetValue.Y & vbCrLf
        StrText = StrText & TitlePic.GetSizeValue.Width & vbCrLf
        StrText = StrText & TitlePic.GetSizeValue.Height & vbCrLf
        'SolidMask
        StrText = StrText & Showen(1).ToString & vbCrLf
        StrText = StrText & SolidMaskAusschnitt.GetValue.X & vbCrLf
        StrText = StrText & SolidMaskAusschnitt.GetValue.Y & vbCrLf
        StrText = StrText & SolidMaskAusschnitt.GetSizeValue.Width & vbCrLf
        StrText = StrText & SolidMaskAusschnitt.GetSizeValue.Height & vbCrLf
        StrText = StrText & SolidMask.X & vbCrLf
        StrText = StrText & SolidMask.Y & vbCrLf
        'TopFace
        StrText = StrText & Showen(2).ToString & vbCrLf
        StrText = StrText & TopFaceAusschnitt.GetValue.X & vbCrLf
        StrText = StrText & TopFaceAusschnitt.GetValue.Y & vbCrLf
        StrText = StrText & TopFaceAusschnitt.GetSizeValue.Width & vbCrLf
        StrText = StrText & TopFaceAusschnitt.GetSizeValue.Height & vbCrLf
        StrText = StrText & TopFace.X & vbCrLf
        StrText = StrText & TopFace.Y & vbCrLf
        'Entrance
        StrText = StrText & Showen(3).ToString & vbCrLf
        StrText = StrText & Entrance.GetValue.X & vbCrLf
        StrText = StrText & Entrance.GetValue.Y & vbCrLf
        StrText = StrText & Entrance.GetSizeValue.Width & vbCrLf
        StrText = StrText & Entrance.GetSizeValue.Height & vbCrLf
        'Collection
        StrText = StrText & Showen(4).ToString & vbCrLf
        StrText = StrText & Collection.GetValue.X & vbCrLf
        StrText = StrText & Collection.GetValue.Y & vbCrLf
        StrText = StrText & Collection.GetSizeValue.Width & vbCrLf
        StrText = StrText & Collection.GetSizeValue.Height & vbCrLf
        'Vertex
        Dim I As Integer

        ' Each live vertex takes six lines: name, X, Y, friction, Bitmask and Mask. Empty slots
        ' write nothing, so loading packs the vertices into consecutive slots.
        While I < VNr
            If VertexList(I) Is Nothing Then
                I += 1
            Else
                StrText = StrText & VertexList(I).Name & vbCrLf
                StrText = StrText & VertexList(I).GetValue.X & vbCrLf
                StrText = StrText & VertexList(I).GetValue.Y & vbCrLf
                StrText = StrText & VertexList(I).Friction & vbCrLf
                StrText = StrText & VertexList(I).Bitmask & vbCrLf
                StrText = StrText & VertexList(I).Mask & vbCrLf
                I += 1
            End If
        End While
        Try 'Versuche..
            ' The old file is deleted first, so the appending StreamWriter starts on an empty
            ' file; any IO error is shown as a message.
            If My.Computer.FileSystem.FileExists(SavePlace) = True Then My.Computer.FileSystem.DeleteFile(SavePlace) 'Überprüfe ob die Datei bereits existiert, und lösche sie danach
            Dim F As New IO.StreamWriter(SavePlace, True) 'Erstelle einen Streamwriter
            F.Write(StrText) 'Schreibe den Text in die Datei
            F.Close() 'Bechließe den IO Dienst
        Catch ex As Exception 'Falls etwas daneben geht
            MsgBox("Dateispeicher Fehler: " & ex.Message) 'Zeige ein Hinweis und den Exeptiontext
        End Try
    End Sub

    ''' <summary>
    ''' Opens a project file, reloads its image through LoadImage, then reads every value in the
    ''' order SaveDatas wrote them and recreates the vertices.
    ''' </summary>
    Private Sub LoadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadData.Click
        Dim OPD As New OpenFileDialog

        OPD.Filter = "Vertex Manager File|*.vmf"

        OPD.Title = "Wähle eine Projektdatei"

        Dim REGPATH As String = "NOTHING"
        Try
            REGPATH = My.Computer.Registry.GetValue( _
            "HKEY_CURRENT_USER\Software\RedWolf Design\Clonk Rage\General", _
            "Logpath", _
            "NOTHING")
        Catch Ex As Exception
            MsgBox("Registry Fehler: " & Ex.Message)
        End Try

        If REGPATH <> "NOTHING" Then OPD.InitialDirectory = REGPATH

        Dim FileName As String
        Dim SR As IO.StreamReader = Nothing
        Try
            If OPD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FileName = OPD.FileName
                ' The second argument lets the reader detect the encoding from a byte order mark.
                SR = New IO.StreamReader(FileName, True)
                'Picture
                BildLocation = SR.ReadLine
                Try
                    ' If the image cannot be loaded, LoadImage is skipped, and reading goes on
                    ' over the current state, vertices included.
                    Bild = Image.FromFile(BildLocation)
                    ' LoadImage clears SavePlace and resets the zoom to 1, so the save path is set
                    ' after it.
                    LoadImage()
                Catch Ex As Exception
                    MsgBox("Bild Laden Fehler: " & Ex.Message)
                End Try
                'Change Savepoint
                SavePlace = FileName
                'Scaler
                Skalierer.OrgPos.X = SR.ReadLine()
                Skalierer.OrgPos.Y = SR.ReadLine()
                'Offset
                Offset1.OrgPos.X = SR.ReadLine
                Offset1.OrgPos.Y = SR.ReadLine
                'TitelPic
                If SR.ReadLine = "True" Then Showen(0) = True Else Showen(0) = False
                TitlePic.OrgPos.X = SR.ReadLine
                TitlePic.OrgPos.Y = SR.ReadLine
                TitlePic.OrgSize.Width = SR.ReadLine
                TitlePic.OrgSize.Height = SR.ReadLine
                'SolidMask
                If SR.ReadLine = "True" Then Showen(1) = True Else Showen(1) = False
                SolidMaskAusschnitt.OrgPos.X = SR.ReadLine
                SolidMaskAusschnitt.OrgPos.Y = SR.ReadLine
                SolidMaskAusschnitt.OrgSize.Width = SR.ReadLine
                SolidMaskAusschnitt.OrgSize.Height = SR.ReadLine
                Me.SolidMask.X = SR.ReadLine
                Me.SolidMask.Y = SR.ReadLine
                'TopFace
                If SR.ReadLine = "True" Then Showen(2) = True Else Showen(2) = False
                TopFaceAusschnitt.OrgPos.X = SR.ReadLine
                TopFaceAusschnitt.OrgPos.Y = SR.ReadLine
                TopFaceAusschnitt.OrgSize.Width = SR.ReadLine
                TopFaceAusschnitt.OrgSize.Height = SR.ReadLine
                Me.TopFace.X = SR.ReadLine
                Me.TopFace.Y = SR.ReadLine
                'Entrance
                If SR.ReadLine = "True" Then Showen(3) = True Else Showen(3) = False
                Entrance.OrgPos.X = SR.ReadLine
                Entrance.OrgPos.Y = SR.ReadLine
                Entrance.OrgSize.Width = SR.ReadLine
                Entrance.OrgSize.Height = SR.ReadLine
                'Collection
                If SR.ReadLine = "True" Then Showen(4) = True Else Showen(4) = False
                Collection.OrgPos.X = SR.ReadLine
                Collection.OrgPos.Y = SR.ReadLine
                Collection.OrgSize.Width = SR.ReadLine
                Collection.OrgSize.Height = SR.ReadLine
                'Vertex
                While Not SR.EndOfStream
                    'Creates new Vertex
                    Dim NewVertex As New Vertex
                    'Add Vertex to Vertex List
                    VertexList(VNr) = NewVertex
                    ' Vertex records repeat until the end of the file; names are taken and listed
                    ' exactly as written.
                    VertexList(VNr).Name = SR.ReadLine
                    'Activate as Active Vertex
                    If ActiveVertex Is Nothing Then ActiveVertex = NewVertex
                    'Lets positions overlap
                    VTexListe.Items.Add(VertexList(VNr).Name)
                    ' After a successful LoadImage VNr starts at 0, so Nr equals the record's
                    ' position in the file.
                    NewVertex.Nr = VNr
                    Dim P_Point As New Point
                    ' Text lines are converted to Integer implicitly; a line that is not a number
                    ' throws and is reported by the outer Catch.
                    P_Point.X = SR.ReadLine
                    P_Point.Y = SR.ReadLine
                    NewVertex.OrgPos = P_Point
                    NewVertex.Friction = SR.ReadLine
                    NewVertex.Bitmask = SR.ReadLine
                    NewVertex.Mask = SR.ReadLine
                    MainPic.Controls.Add(VertexList(VNr))
                    VertexList(VNr).Show()
                    VertexList(VNr).BringToFront()
                    ' The location is set straight from the stored value; the Zoom_Scroll call at
                    ' the end places it for the current zoom.
                    NewVertex.Location = NewVertex.OrgPos
                    ' Each loaded vertex becomes active in turn, so the last one ends up selected.
                    ChooseVertex(NewVertex)
                    VNr += 1
                End While
                UpdateAusgabe()
                ' Zoom_Scroll lays out everything again from the loaded values.
                Zoom_Scroll()
            End If
        Catch Ex As Exception
            ' Any read or conversion error stops loading and keeps the values read so far.
            MsgBox("Projekt Laden Fehler: " & Ex.Message)
        Finally
            ' The project file is closed, also when it fails to read.
            If SR IsNot Nothing Then SR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the full defcore text: the header, then Height, Width and Offset always, then each
    ''' part whose Showen flag is set, in the order Picture, SolidMask, Entrance, Collection,
    ''' TopFace, then the vertex lists built as in UpdateAusgabe. The text is shown in a Defcore
    ''' window and this form is disabled.
    ''' </summary>
    Private Sub LoadDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadDef.Click
        Dim NewDefcore As New Defcore
        Dim StrText As String = "[Defcore]" & vbCrLf
        StrText = StrText & "Height=" & Skalierer.GetValue.Y & vbCrLf
        StrText = StrText & "Width=" & Skalierer.GetValue.X & vbCrLf
        StrText = StrText & "Offset=" & Offset1.GetValue.X * -1 & "," & Offset1.GetValue.Y * -1 & vbCrLf
        If Showen(0) = True Then
            StrText = StrText & "Picture=" & TitlePic.GetValue.X * -1 & "," & TitlePic.GetValue.Y * -1 & "," & TitlePic.GetSizeValue.Width & "," & TitlePic.GetSizeValue.Height & vbCrLf
        End If
        If Showen(1) = True Then
            StrText = StrText & "SolidMask=" & SolidMaskAusschnitt.GetValue.X * -1 & "," & SolidMaskAusschnitt.GetValue.Y * -1 & "," & SolidMaskAusschnitt.GetSizeValue.Width & "," & SolidMaskAusschnitt.GetSizeValue.Height & "," & SolidMask.X & "," & SolidMask.Y & vbCrLf
        End If
        ' Entrance and Collection again include Offset1, as in UpdateAusgabe.
        If Showen(3) = True Then
            StrText = StrText & "Entrance=" & (Entrance.GetValue.X + Offset1.GetValue.X) * -1 & "," & (Entrance.GetValue.Y + Offset1.GetValue.Y) * -1 & "," & Entrance.GetSizeValue.Width & "," & Entrance.GetSizeValue.Height & vbCrLf
        End If
        If Showen(4) = True Then
            StrText = StrText & "Collection=" & (Collection.GetValue.X + Offset1.GetValue.X) * -1 & "," & (Collection.GetValue.Y + Offset1.GetValue.Y) * -1 & "," & Collection.GetSizeValue.Width & "," & Collection.GetSizeValue.Height & vbCrLf
        End If
        If Showen(2) = True Then
            StrText = StrText & "TopFace=" & TopFaceAusschnitt.GetValue.X * -1 & "," & TopFaceAusschnitt.GetValue.Y * -1 & "," & TopFaceAusschnitt.GetSizeValue.Width & "," & TopFaceAusschnitt.GetSizeValue.Height & "," & TopFace.X & "," & TopFace.Y & vbCrLf
        End If
        StrText = StrText & "Vertices=" & VTexListe.Items.Count & vbCrLf
        StrText = StrText & "VertexX="
        Dim Count As Integer = VTexListe.Items.Count
        Dim I As Integer = 0
        Dim First As Boolean = False
        While Count > 0
            If Not VertexList(I) Is Nothing Then
                If First Then StrText = StrText & ","
                Count -= 1
                StrText = StrText & VertexList(I).GetValue.X - Offset1.GetValue.X
                First = True
            End If
            I += 1
        End While
        StrText = StrText & vbCrLf & "VertexY="
        Count = VTexListe.Items.Count
        I = 0
        First = False
        While Count > 0
            If Not VertexList(I) Is Nothing Then
                If First Then StrText = StrText & ","
                Count -= 1
                StrText = StrText & VertexList(I).GetValue.Y - Offset1.GetValue.Y
                First = True
            End If
            I += 1
        End While
        StrText = StrText & vbCrLf & "VertexFriction="
        Count = VTexListe.Items.Count
        I = 0
        First = False
        While Count > 0
            If Not VertexList(I) Is Nothing Then
                If First Then StrText = StrText & ","
                Count -= 1
                StrText = StrText & VertexList(I).Friction
                First = True
            End If
            I += 1
        End While
        StrText = StrText & vbCrLf & "VertexCNAT="
        Count = VTexListe.Items.Count
        I = 0
        First = False
        While Count > 0
            If Not VertexList(I) Is Nothing Then
                If First Then StrText = StrText & ","
                Count -= 1
                StrText = StrText & VertexList(I).GetCNAT()
                If Not VertexList(I).GetCNAT() Is Nothing Then First = True
            End If
            I += 1
        End While
        ' The text goes into the window's Ausgabe box before the window is shown.
        NewDefcore.Ausgabe.Text = StrText
        NewDefcore.Show()
        NewDefcore.Activate()
        Me.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the about window and disables this form.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        Dim NewAboutVM As New VertexManagerv.AboutVM
        NewAboutVM.Show()
        NewAboutVM.Activate()
        Me.Enabled = False
    End Sub
End Class
