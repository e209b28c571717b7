''' <summary>
''' Edits the settings of Main's active vertex: Init copies its name, friction, mask and bitmask
''' flag into the controls, and OK writes them back. The mask holds seven flags worth 1, 2, 4, 8,
''' 16, 32 and 64, each shown by one check box. Init splits the stored number into boxes and GetMask
''' sums the boxes again. Ausgabe shows either that number or the names of the checked flags joined
''' by "|". Both buttons re-enable and activate Main, then hide, close and dispose the form.
''' </summary>
Public Class Eigenschaften

    Private VtexNr As Integer

    Public Sub Init()
        'Vtex Einstellungen Laden
        VertexName.Text = Main.VTexListe.SelectedItem
        VertexReibung.Value = Main.ActiveVertex.Friction
        ' Flags are tested from the largest down, so each subtraction leaves only smaller flags.
        ' For example, 37 checks MultiAttach (37-32=5), then Top (5-4=1), then Left (1-1=0).
        Dim Aktuell As Integer = Main.ActiveVertex.Mask
        If Aktuell >= 64 Then
            Aktuell = Aktuell - 64
            CNAT_NoCollision.Checked = True
        End If
        If Aktuell >= 32 Then
            Aktuell = Aktuell - 32
            CNAT_MultiAttach.Checked = True
        End If
        If Aktuell >= 16 Then
            Aktuell = Aktuell - 16
            CNAT_Center.Checked = True
        End If
        If Aktuell >= 8 Then
            Aktuell = Aktuell - 8
            CNAT_Bottom.Checked = True
        End If
        If Aktuell >= 4 Then
            Aktuell = Aktuell - 4
            CNAT_Top.Checked = True
        End If
        If Aktuell >= 2 Then
            Aktuell = Aktuell - 2
            CNAT_Right.Checked = True
        End If
        If Aktuell >= 1 Then
            Aktuell = Aktuell - 1
            CNAT_Left.Checked = True
        End If
        ' Each Checked change above also runs the CheckedChanged handler, which rewrites Ausgabe;
        ' the next line then sets the final text from the vertex.
        Bitmaskenausgabe.Checked = Main.ActiveVertex.Bitmask
        Ausgabe.Text = Main.ActiveVertex.GetCNAT

    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        'Auslesen der Values und Übergabe ans Hauptmenü
        Main.VTexListe.Items(Main.VTexListe.SelectedIndex) = VertexName.Text
        Main.ActiveVertex.Name = VertexName.Text
        ' Converted to a whole number because Friction is set as Integer.
        Main.ActiveVertex.Friction = Convert.ToInt32(VertexReibung.Value)
        Main.ActiveVertex.Mask = GetMask()
        Main.ActiveVertex.Bitmask = Bitmaskenausgabe.Checked
        ' Runs after every field is written, so Main reads the new values.
        Main.UpdateAusgabe()
        Main.Enabled = True
        Main.Activate()
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    'Gibt die Mask zurück
    Private Function GetMask()
        ' Inverse of the splitting in Init: Left, Top and MultiAttach give 1+4+32 = 37, and no
        ' checked box gives 0.
        Dim MaskOut As Integer
        If CNAT_Left.Checked Then
            MaskOut = MaskOut + 1
        End If
        If CNAT_Right.Checked Then
            MaskOut = MaskOut + 2
        End If
        If CNAT_Top.Checked Then
            MaskOut = MaskOut + 4
        End If
        If CNAT_Bottom.Checked Then
            MaskOut = MaskOut + 8
        End If
        If CNAT_Center.Checked Then
            MaskOut = MaskOut + 16
        End If
        If CNAT_MultiAttach.Checked Then
            MaskOut = MaskOut + 32
        End If
        If CNAT_NoCollision.Checked Then
            MaskOut = MaskOut + 64
        End If
        Return MaskOut
    End Function

    ''' <summary>
    ''' The vertex is left unchanged; only Main is given back control.
    ''' </summary>
    Private Sub Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abbrechen.Click
        'Niterdestotrotz zurück nur mit anderen Werten
        Main.Enabled = True
        Main.Activate()
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    'Aktualisieren des CNATS
    Private Sub CNAT_Left_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CNAT_Left.CheckedChanged, CNAT_Right.CheckedChanged, CNAT_Center.CheckedChanged, CNAT_Bottom.CheckedChanged, CNAT_Top.CheckedChanged, CNAT_MultiAttach.CheckedChanged, _
        CNAT_NoCollision.CheckedChanged, Bitmaskenausgabe.CheckedChanged

        ' Shared by all eight boxes, so every toggle rebuilds Ausgabe from the current boxes. With
        ' Left and Top checked, it shows "5" in bitmask mode and "CNAT_Left|CNAT_Top" otherwise.
        If Bitmaskenausgabe.Checked Then
            Ausgabe.Text = GetMask()
        Else
            Dim sout As String = ""
            ' vor marks that a name is already written, so "|" goes only between names. With no
            ' box checked the text stays empty.
            Dim vor As Boolean = False
            If CNAT_Left.Checked Then
                sout = sout & "CNAT_Left"
                vor = True
            End If
            If CNAT_Right.Checked Then
                If vor = True Then sout = sout & "|"
                sout = sout & "CNAT_Right"
                vor = True
            End If
            If CNAT_Top.Checked Then
                If vor = True Then sout = sout & "|"
                sout = sout & "CNAT_Top"
                vor = True
            End If
            If CNAT_Bottom.Checked Then
                If vor = True Then sout = sout & "|"
                sout = sout & "CNAT_Bottom"
                vor = True
            End If
            If CNAT_Center.Checked Then
                If vor = True Then sout = sout & "|"
                sout = sout & "CNAT_Center"
                vor = True
            End If
            If CNAT_MultiAttach.Checked Then
                If vor = True Then sout = sout & "|"
                sout = sout & "CNAT_MultiAttach"
                vor = True
            End If
            ' The last name does not set vor, since no name can follow it.
            If CNAT_NoCollision.Checked Then
                If vor = True Then sout = sout & "|"
                sout = sout & "CNAT_NoCollision"
            End If
            Ausgabe.Text = sout

        End If
    End Sub
End Class
