''' <summary>
''' Edits the particle emitters of a model file: the load button opens an "m2" file, fills
''' ParticalCombo with its emitters, and each pick in the combo copies that emitter's flags, bone,
''' position, rotation, texture, blending, emitter type, three sizes and three ARGB colours into
''' text boxes. A second path, ParmList to IntValuesList to IntDataValueTxt, shows one animation
''' value of the selected emitter. IsLoaded is shared by every handler that reads
''' PEClass1.ParticalM2, so events raised before a model with emitters has loaded do nothing.
''' Text-box edits reach the model only when a save button copies them back, and only SaveBt writes
''' the file.
''' </summary>
Public Class PEFrm
    ''' <summary>
    ''' True only after a model with at least one emitter has loaded; set False on form load and
    ''' when the chosen model has no emitters.
    ''' </summary>
    Dim IsLoaded As Boolean

    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click
        If CDClass1.OpenFile(TextBox1, "m2") Then
            ' The path read here is the one OpenFile left in TextBox1.
            PEClass1.LoadMyParticalM2(TextBox1.Text)
            ' With no emitters there is nothing to edit, so the form is left unfilled and closed to
            ' edits until a model with emitters loads.
            If PEClass1.ParticalM2.M2File.Header.nParticleEmitters.Value = 0 Then
                ThrowError("This model has no particals", False, NullEX)
                IsLoaded = False
                Exit Sub
            End If
            ' Set before the combo is filled, so any SelectedIndexChanged raised while filling
            ' passes the IsLoaded guard.
            IsLoaded = True
            PEClass1.PopulateParticalList(ParticalCombo)
            ' PopAnime must run before PopAnimeValue, because the value lookup uses
            ' IntValuesList's selection, which PopAnime fills.
            PopAnime()
            PopAnimeValue()
        End If
    End Sub

    ''' <summary>
    ''' Writes the text boxes back into emitter tIndex one field at a time. CType throws on empty or
    ''' non-numeric text, and the Byte fields also throw outside 0 to 255 (for example "300").
    ''' Fields written before such a failure stay changed.
    ''' </summary>
    Private Sub SaveParticalInfo(ByVal tIndex As Integer)
        PEClass1.ParticalM2.M2File.Particles(tIndex).Flags.Value = CType(Flagstxt.Text, Integer)
        PEClass1.ParticalM2.M2File.Particles(tIndex).BoneID.Value = CType(Bonestxt.Text, Integer)
        PEClass1.ParticalM2.M2File.Particles(tIndex).Position(0).Value = CType(PosX.Text, Single)
        PEClass1.ParticalM2.M2File.Particles(tIndex).Position(1).Value = CType(PosY.Text, Single)
        PEClass1.ParticalM2.M2File.Particles(tIndex).Position(2).Value = CType(PosZ.Text, Single)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ParticleRotation.Value = CType(Rotationtxt.Text, Single)
        PEClass1.ParticalM2.M2File.Particles(tIndex).TextureID.Value = CType(TextureIDtxt.Text, Integer)
        PEClass1.ParticalM2.M2File.Particles(tIndex).BlendingMode.Value = CType(Blendingtxt.Text, Integer)
        PEClass1.ParticalM2.M2File.Particles(tIndex).EmitterType.Value = CType(Emittertxt.Text, Integer)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ParticleSizes(0).Value = CType(SizeA.Text, Single)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ParticleSizes(1).Value = CType(SizeB.Text, Single)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ParticleSizes(2).Value = CType(SizeC.Text, Single)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(0).A.Value = CType(Colors1a.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(0).R.Value = CType(Colors1r.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(0).G.Value = CType(Colors1g.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(0).B.Value = CType(Colors1b.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(1).A.Value = CType(Colors2a.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(1).R.Value = CType(Colors2r.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(1).G.Value = CType(Colors2g.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(1).B.Value = CType(Colors2b.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(2).A.Value = CType(Colors3a.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(2).R.Value = CType(Colors3r.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(2).G.Value = CType(Colors3g.Text, Byte)
        PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(2).B.Value = CType(Colors3b.Text, Byte)
    End Sub

    ''' <summary>
    ''' The reverse of SaveParticalInfo, over the same fields and boxes; each value becomes text
    ''' through implicit conversion.
    ''' </summary>
    Private Sub PopulateParticalInfo(ByVal tIndex As Integer)
        Flagstxt.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).Flags.Value
        Bonestxt.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).BoneID.Value
        PosX.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).Position(0).Value
        PosY.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).Position(1).Value
        PosZ.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).Position(2).Value
        Rotationtxt.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ParticleRotation.Value
        TextureIDtxt.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).TextureID.Value
        Blendingtxt.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).BlendingMode.Value
        Emittertxt.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).EmitterType.Value
        SizeA.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ParticleSizes(0).Value
        SizeB.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ParticleSizes(1).Value
        SizeC.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ParticleSizes(2).Value
        Colors1a.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(0).A.Value
        Colors1r.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(0).R.Value
        Colors1g.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(0).G.Value
        Colors1b.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(0).B.Value
        Colors2a.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(1).A.Value
        Colors2r.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(1).R.Value
        Colors2g.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(1).G.Value
        Colors2b.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(1).B.Value
        Colors3a.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(2).A.Value
        Colors3r.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(2).R.Value
        Colors3g.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(2).G.Value
        Colors3b.Text = PEClass1.ParticalM2.M2File.Particles(tIndex).ARGB(2).B.Value
    End Sub

    Private Sub ParticalCombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ParticalCombo.KeyPress
        ' Blocks typing, so the selection changes only by picking from the list and stays an index
        ' into Particles.
        e.Handled = True
    End Sub

    Private Sub ParticalCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParticalCombo.SelectedIndexChanged
        If IsLoaded Then
            ' Edits not yet saved for the previously selected emitter are lost here, since SaveBt
            ' writes back only the emitter selected at save time.
            PopulateParticalInfo(ParticalCombo.SelectedIndex)
            PopAnime()
            PopAnimeValue()
        End If
    End Sub

    Private Sub ParmList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ParmList.KeyPress
        e.Handled = True
    End Sub

    Private Sub PopAnime()
        If IsLoaded Then
            ' Rebuilds IntValuesList from the selected emitter and parameter. It runs on load, on
            ' emitter change and on parameter change.
            PEClass1.PopulateAnimationList(IntValuesList, ParticalCombo.SelectedIndex, ParmList.SelectedIndex)

        End If
    End Sub

    Private Sub ParmList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParmList.SelectedIndexChanged
        ' Only the list is rebuilt here; the value box is refreshed by
        ' IntValuesList_SelectedIndexChanged.
        PopAnime()
    End Sub

    Private Sub PEFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps selection events raised while the form's controls are set up from reaching the
        ' model.
        IsLoaded = False
    End Sub

    Private Sub PopAnimeValue()
        If IsLoaded Then
            ' Reads column 0 of ValueData at the row selected in IntValuesList. This needs a
            ' selection in all three lists, since SelectedIndex is -1 when none is selected.
            IntDataValueTxt.Text = PEClass1.ParticalM2.M2File.Particles(ParticalCombo.SelectedIndex).AnimationBlock(ParmList.SelectedIndex).ValueData(IntValuesList.SelectedIndex, 0).Value
        End If
    End Sub
    Private Sub SaveAnimeValue()
        If IsLoaded Then
            ' Changes only the model held in memory. The value reaches the file only on a later
            ' SaveBt click.
            PEClass1.ParticalM2.M2File.Particles(ParticalCombo.SelectedIndex).AnimationBlock(ParmList.SelectedIndex).ValueData(IntValuesList.SelectedIndex, 0).Value = IntDataValueTxt.Text
        End If
    End Sub

    Private Sub IntValuesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntValuesList.SelectedIndexChanged
        PopAnimeValue()
    End Sub

    Private Sub IntDataValueTxt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IntDataValueTxt.KeyPress
        ' Accepts digits (48 to 57), '.' (46) and backspace (8), and rejects every other key. For
        ' example, a typed "-" is dropped, so a negative value can't be keyed in.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
            e.Handled = False
        ElseIf Asc(e.KeyChar) = 46 Then
            e.Handled = False
        ElseIf Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        If IsLoaded Then
            ' Only the currently selected emitter's boxes are copied in before the whole model is
            ' saved.
            SaveParticalInfo(ParticalCombo.SelectedIndex)
            PEClass1.ParticalM2.SaveM2Data(False, False, False)

            YourDone()
        End If

    End Sub

    Private Sub SaveSmallBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSmallBt.Click
        ' Has no guard of its own; SaveAnimeValue checks IsLoaded itself.
        SaveAnimeValue()
    End Sub

    Private Sub IntDataValueTxt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntDataValueTxt.TextChanged

    End Sub
End Class
