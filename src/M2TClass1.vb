' Builds a Windows Forms tree that shows the parsed contents of an M2 model: its header,
' animations, particle emitters, two lookup blocks, bones and vertices. PopulateM2Tree adds one
' root node and hands a fresh section node to each Populate routine. Each routine walks one
' collection on M2File and creates leaves through AddtoTree, AddToTreeArray or AddAnimeToTree.
' Every leaf built by AddtoTree shows a label, the field's Value and its Offset. Those two members
' are reached by late binding, so each field object passed in must expose both of them.
Imports MTV3D65
Module M2TClass1
    ''' <summary>
    ''' A module-level model reference for the module's callers; the routines in this module read
    ''' only the M2Class passed to them, never this field.
    ''' </summary>
    Public MyM2File As M2Class
    ''' <summary>
    ''' Existing nodes are not cleared, so calling this twice adds a second root. The root label
    ''' joins the bare file name and the internal name, e.g. "model.m2 -- Name". Sections appear in
    ''' the order they are added here.
    ''' </summary>
    Public Sub PopulateM2Tree(ByVal MyTree As System.Windows.Forms.TreeView, ByVal MyM2 As M2Class)
        Dim MyParentNode As TreeNode
        Dim MyNode As TreeNode
        Dim M2Nmae As String
        M2Nmae = System.IO.Path.GetFileName(MyM2.FileLoc)
        MyParentNode = MyTree.Nodes.Add(M2Nmae & " -- " & MyM2.M2File.InternalName)
        MyNode = MyParentNode.Nodes.Add("HEADER")
        PopulateHeader(MyNode, MyM2)
        MyNode = MyParentNode.Nodes.Add("ANIMATION")
        PopulateAnimation(MyNode, MyM2)
        MyNode = MyParentNode.Nodes.Add("PARTICALS")
        PopulateParticles(MyNode, MyM2)
        MyNode = MyParentNode.Nodes.Add("BLOCK D - Animation Lookup 1")
        PopulateBlockD(MyNode, MyM2)
        MyNode = MyParentNode.Nodes.Add("BLOCK C - Animation Lookup 2")
        PopulateBlockC(MyNode, MyM2)
        MyNode = MyParentNode.Nodes.Add("BONES")
        PopulateBones(MyNode, MyM2)
        MyNode = MyParentNode.Nodes.Add("VERTICES")
        PopulateVertices(MyNode, MyM2)
        ' Collapsing everything and then expanding only the new root leaves just the section
        ' headings visible. This also folds any roots left from earlier calls.
        MyTree.CollapseAll()
        MyTree.SelectedNode = MyParentNode
        MyTree.SelectedNode.Expand()
    End Sub
    ''' <summary>
    ''' Adds one leaf per header field, in the fixed order written here. Each count field is
    ''' followed by its matching offset field, so a section's size and position sit side by side.
    ''' </summary>
    Public Sub PopulateHeader(ByVal MyNode As System.Windows.Forms.TreeNode, ByVal MyM2 As M2Class)
        AddtoTree("FileTag", MyM2.M2File.Header.tFileTag, MyNode)
        AddtoTree("Version", MyM2.M2File.Header.Version, MyNode)
        AddtoTree("ModelNameLength", MyM2.M2File.Header.ModelNameLength, MyNode)
        AddtoTree("ModelNameOffset", MyM2.M2File.Header.ModelNameOffset, MyNode)
        AddtoTree("ModelType", MyM2.M2File.Header.ModelType, MyNode)
        AddtoTree("nGlobalSequences", MyM2.M2File.Header.nGlobalSequences, MyNode)
        AddtoTree("ofsGlobalSequences", MyM2.M2File.Header.ofsGlobalSequences, MyNode)
        AddtoTree("nAnimations", MyM2.M2File.Header.nAnimations, MyNode)
        AddtoTree("ofsAnimations", MyM2.M2File.Header.ofsAnimations, MyNode)
        AddtoTree("nC", MyM2.M2File.Header.nC, MyNode)
        AddtoTree("ofsC", MyM2.M2File.Header.ofsC, MyNode)
        AddtoTree("nD", MyM2.M2File.Header.nD, MyNode)
        AddtoTree("ofsD", MyM2.M2File.Header.ofsD, MyNode)
        AddtoTree("nBones", MyM2.M2File.Header.nBones, MyNode)
        AddtoTree("ofsBones", MyM2.M2File.Header.ofsBones, MyNode)
        AddtoTree("nF", MyM2.M2File.Header.nF, MyNode)
        AddtoTree("ofsF", MyM2.M2File.Header.ofsF, MyNode)
        AddtoTree("nVertices", MyM2.M2File.Header.nVertices, MyNode)
        AddtoTree("ofsVertices", MyM2.M2File.Header.ofsVertices, MyNode)
        AddtoTree("nViews", MyM2.M2File.Header.nViews, MyNode)
        AddtoTree("ofsViews", MyM2.M2File.Header.ofsViews, MyNode)
        AddtoTree("nColors", MyM2.M2File.Header.nColors, MyNode)
        AddtoTree("ofsColors", MyM2.M2File.Header.ofsColors, MyNode)
        AddtoTree("nTextures", MyM2.M2File.Header.nTextures, MyNode)
        AddtoTree("ofsTextures", MyM2.M2File.Header.ofsTextures, MyNode)
        AddtoTree("nTransparency", MyM2.M2File.Header.nTransparency, MyNode)
        AddtoTree("ofsTransparency", MyM2.M2File.Header.ofsTransparency, MyNode)
        AddtoTree("nI", MyM2.M2File.Header.nI, MyNode)
        AddtoTree("ofsI", MyM2.M2File.Header.ofsI, MyNode)
        AddtoTree("nTexAnims", MyM2.M2File.Header.nTexAnims, MyNode)
        AddtoTree("ofsTexAnims", MyM2.M2File.Header.ofsTexAnims, MyNode)
        AddtoTree("nTexReplace", MyM2.M2File.Header.nTexReplace, MyNode)
        AddtoTree("ofsTexReplace", MyM2.M2File.Header.ofsTexReplace, MyNode)
        AddtoTree("nRenderFlags", MyM2.M2File.Header.nRenderFlags, MyNode)
        AddtoTree("ofsRenderFlags", MyM2.M2File.Header.ofsRenderFlags, MyNode)
        AddtoTree("nY", MyM2.M2File.Header.nY, MyNode)
        AddtoTree("ofsY", MyM2.M2File.Header.ofsY, MyNode)
        AddtoTree("nTexLookup", MyM2.M2File.Header.nTexLookup, MyNode)
        AddtoTree("ofsTexLookup", MyM2.M2File.Header.ofsTexLookup, MyNode)
        AddtoTree("nTexUnits", MyM2.M2File.Header.nTexUnits, MyNode)
        AddtoTree("ofsTexUnits", MyM2.M2File.Header.ofsTexUnits, MyNode)
        AddtoTree("nTransLookup", MyM2.M2File.Header.nTransLookup, MyNode)
        AddtoTree("ofsTransLookup", MyM2.M2File.Header.ofsTransLookup, MyNode)
        AddtoTree("nTexAnimLookup", MyM2.M2File.Header.nTexAnimLookup, MyNode)
        AddtoTree("ofsTexAnimLookup", MyM2.M2File.Header.ofsTexAnimLookup, MyNode)
        AddtoTree("nBoundingTriangles", MyM2.M2File.Header.nBoundingTriangles, MyNode)
        AddtoTree("ofsBoundingTriangles", MyM2.M2File.Header.ofsBoundingTriangles, MyNode)
        AddtoTree("nBoundingVertices", MyM2.M2File.Header.nBoundingVertices, MyNode)
        AddtoTree("ofsBoundingVertices", MyM2.M2File.Header.ofsBoundingVertices, MyNode)
        AddtoTree("nBoundingNormals", MyM2.M2File.Header.nBoundingNormals, MyNode)
        AddtoTree("ofsBoundingNormals", MyM2.M2File.Header.ofsBoundingNormals, MyNode)
        AddtoTree("nAttachments", MyM2.M2File.Header.nAttachments, MyNode)
        AddtoTree("ofsAttachments", MyM2.M2File.Header.ofsAttachments, MyNode)
        AddtoTree("nAttachLookup", MyM2.M2File.Header.nAttachLookup, MyNode)
        AddtoTree("ofsAttachLookup", MyM2.M2File.Header.ofsAttachLookup, MyNode)
        AddtoTree("nAttachments_2", MyM2.M2File.Header.nAttachments_2, MyNode)
        AddtoTree("ofsAttachments_2", MyM2.M2File.Header.ofsAttachments_2, MyNode)
        AddtoTree("nLights", MyM2.M2File.Header.nLights, MyNode)
        AddtoTree("ofsLights", MyM2.M2File.Header.ofsLights, MyNode)
        AddtoTree("nCameras", MyM2.M2File.Header.nCameras, MyNode)
        AddtoTree("ofsCameras", MyM2.M2File.Header.ofsCameras, MyNode)
        AddtoTree("nCameraLookup", MyM2.M2File.Header.nCameraLookup, MyNode)
        AddtoTree("ofsCameraLookup", MyM2.M2File.Header.ofsCameraLookup, MyNode)
        AddtoTree("nRibbonEmitters", MyM2.M2File.Header.nRibbonEmitters, MyNode)
        AddtoTree("ofsRibbonEmitters", MyM2.M2File.Header.ofsRibbonEmitters, MyNode)
        AddtoTree("nParticleEmitters", MyM2.M2File.Header.nParticleEmitters, MyNode)
        AddtoTree("ofsParticleEmitters", MyM2.M2File.Header.ofsParticleEmitters, MyNode)
    End Sub
    ''' <summary>
    ''' i tracks the bone's position in the collection. The name comes from LookUpBone for that
    ''' position, and both go into the node label. This keeps the label correct even if a bone's own
    ''' Index field differs from its position.
    ''' </summary>
    Public Sub PopulateBones(ByVal MyNode As System.Windows.Forms.TreeNode, ByVal MyM2 As M2Class)
        Dim i As Integer = 0
        Dim MyParentNode As TreeNode
        Dim MyNode2 As TreeNode
        Dim BoneName As String
        For Each MyBone As M2BoneSturct In MyM2.M2File.Bones
            BoneName = LookUpBone(MyM2, i)
            MyParentNode = MyNode.Nodes.Add("Bone -- " & BoneName & " -- " & i)
            AddtoTree("Index", MyBone.Index, MyParentNode)
            AddtoTree("Flags", MyBone.Flags, MyParentNode)
            AddtoTree("ParentBoneID", MyBone.ParentBoneID, MyParentNode)
            AddtoTree("Geoid", MyBone.Geoid, MyParentNode)
            AddtoTree("Unknown", MyBone.Unknown, MyParentNode)
            ' The three animation blocks are labelled by position: block 1 as Translation, block 2
            ' as Rotation and block 3 as Scaling.
            AddAnimeToTree("Translation", MyBone.AnimationBlock1, MyParentNode)
            AddAnimeToTree("Rotation", MyBone.AnimationBlock2, MyParentNode)
            AddAnimeToTree("Scaling", MyBone.AnimationBlock3, MyParentNode)
            ' PivotPoint is read as a three-element array, with elements 0, 1 and 2 shown as X, Y
            ' and Z. A shorter array would throw here.
            MyNode2 = MyParentNode.Nodes.Add("PivotPoint")
            AddtoTree("X", MyBone.PivotPoint(0), MyNode2)
            AddtoTree("Y", MyBone.PivotPoint(1), MyNode2)
            AddtoTree("Z", MyBone.PivotPoint(2), MyNode2)
            i = i + 1
        Next
    End Sub
    ''' <summary>
    ''' The heading name comes from ACNames, indexed by the animation's ID value after CInt. The
    ''' display name therefore depends on the stored ID, not on the animation's position i.
    ''' </summary>
    Public Sub PopulateAnimation(ByVal MyNode As System.Windows.Forms.TreeNode, ByVal MyM2 As M2Class)
        Dim MyParentNode As TreeNode
        Dim i As Integer = 0
        For Each MyAninimation As M2AnimationStruct In MyM2.M2File.Animation
            MyParentNode = MyNode.Nodes.Add("Animation " & i & " -- " & ACNames(CInt(MyAninimation.AnimationID.Value)))
            AddtoTree("AnimationID", MyAninimation.AnimationID, MyParentNode)
            AddtoTree("StartTimestamp", MyAninimation.StartTimestamp, MyParentNode)
            AddtoTree("EndTimestamp", MyAninimation.EndTimestamp, MyParentNode)
            AddtoTree("Movingspeed", MyAninimation.Movingspeed, MyParentNode)
            ' This line builds the node by hand instead of calling AddtoTree, so it can add the
            ' text LookUpId returns for the comma-separated name list. The result is raw value,
            ' name, then offset on one line.
            MyParentNode.Nodes.Add("NonLooping:  " & MyAninimation.NonLooping.Value & " - " & LookUpId(CInt(MyAninimation.NonLooping.Value), "LoopSameAnimation,PlayOnce,?,NoLoopStayAtEnd") & "   Offset " & MyAninimation.NonLooping.Offset)
            AddtoTree("Flags", MyAninimation.Flags, MyParentNode)
            AddtoTree("Unknown", MyAninimation.Unknown, MyParentNode)
            AddtoTree("Zero?", MyAninimation.Zero, MyParentNode)
            AddtoTree("PlaybackSpeed", MyAninimation.PlaybackSpeed, MyParentNode)
            ' BoundingBox is shown as a sub-node with one leaf per array element, labelled 0, 1, 2
            ' and so on.
            AddToTreeArray("BoundingBox", MyAninimation.BoundingBox, MyParentNode)
            AddtoTree("Radius", MyAninimation.Radius, MyParentNode)
            AddtoTree("IndexNext", MyAninimation.IndexNext, MyParentNode)
            AddtoTree("Unknown2", MyAninimation.Unknown2, MyParentNode)
            i = i + 1
        Next
    End Sub
    Public Sub PopulateParticles(ByVal MyNode As System.Windows.Forms.TreeNode, ByVal MyM2 As M2Class)
        Dim MyParentNode As TreeNode
        Dim i As Integer = 0
        Dim c As Integer
        For Each MyParticle As M2ParticleStruct In MyM2.M2File.Particles
            MyParentNode = MyNode.Nodes.Add("Partical " & i)
            AddtoTree("ID", MyParticle.ID, MyParentNode)
            AddtoTree("Flags", MyParticle.Flags, MyParentNode)
            AddToTreeArray("POSITION", MyParticle.Position, MyParentNode)
            AddtoTree("BoneID", MyParticle.BoneID, MyParentNode)
            AddtoTree("TextureID", MyParticle.TextureID, MyParentNode)
            AddtoTree("nInts1", MyParticle.nInts1, MyParentNode)
            AddtoTree("oInts1", MyParticle.oInts1, MyParentNode)
            AddtoTree("nInts2", MyParticle.nInts2, MyParentNode)
            AddtoTree("oInts2", MyParticle.oInts2, MyParentNode)
            AddtoTree("BlendingMode", MyParticle.BlendingMode, MyParentNode)
            AddtoTree("EmitterType", MyParticle.EmitterType, MyParentNode)
            AddtoTree("ParticleType", MyParticle.ParticleType, MyParentNode)
            AddtoTree("TextureTileRotation", MyParticle.TextureTileRotation, MyParentNode)
            AddtoTree("RowsOnTexture", MyParticle.RowsOnTexture, MyParentNode)
            AddtoTree("ColumnsOnTexture", MyParticle.ColumnsOnTexture, MyParentNode)
            ' Split yields ten names, one per animation block in order. A particle must therefore
            ' carry at most ten blocks, or ParicaleNames(c) raises IndexOutOfRangeException.
            Dim ParicaleNames() As String = Split("Emission Speed,Speed Variation,Spread?,Horizontal Range,Gravity,Lifespan,Emission Rate,Emission Area Length,Emission Area Width,Gravity?", ",")
            c = 0
            Dim MyNode2 As TreeNode
            MyNode2 = MyParentNode.Nodes.Add("ANIMATION BLOCK")
            ' c restarts at zero for each particle, so the block names line up with each emitter's
            ' own block order.
            For Each MyBlock As AnimationBlock In MyParticle.AnimationBlock
                AddAnimeToTree(ParicaleNames(c), MyBlock, MyNode2)
                c = c + 1
            Next
            AddtoTree("Midpoint", MyParticle.Midpoint, MyParentNode)
            AddToTreeArray("ParticleSizes", MyParticle.ParticleSizes, MyParentNode)
            AddToTreeArray("Indices", MyParticle.Indices, MyParentNode)
            AddToTreeArray("Unknown1", MyParticle.Unknown1, MyParentNode)
            AddToTreeArray("Scaling", MyParticle.Scaling, MyParentNode)
            AddtoTree("Slowdown", MyParticle.Slowdown, MyParentNode)
            AddtoTree("ParticleRotation", MyParticle.ParticleRotation, MyParentNode)
            ' Unknown2 and Unknown3 both get the label "Unknown". Only their order under the
            ' particle node tells them apart.
            AddToTreeArray("Unknown", MyParticle.Unknown2, MyParentNode)
            AddToTreeArray("Unknown", MyParticle.Unknown3, MyParentNode)
            i = i + 1
        Next
    End Sub
    ''' <summary>
    ''' Each entry becomes one leaf, labelled only by its position, because the entries are plain
    ''' 16-bit values.
    ''' </summary>
    Public Sub PopulateBlockC(ByVal MyNode As System.Windows.Forms.TreeNode, ByVal MyM2 As M2Class)
        Dim i As Integer = 0
        For Each MyBlockC As Int16Stuct In MyM2.M2File.BlockC
            AddtoTree(i, MyBlockC, MyNode)
            i = i + 1
        Next
    End Sub
    ''' <summary>
    ''' ACNames is indexed by position i, not by the stored Index. Entry 5, for example, is labelled
    ''' with the name for ID 5 followed by " -- 5".
    ''' </summary>
    Public Sub PopulateBlockD(ByVal MyNode As System.Windows.Forms.TreeNode, ByVal MyM2 As M2Class)
        Dim MyParentNode As TreeNode
        Dim i As Integer = 0
        For Each MyBlockD As BlockDStrct In MyM2.M2File.BlockD
            MyParentNode = MyNode.Nodes.Add(ACNames(i) & " -- " & i)
            AddtoTree("Index?", MyBlockD.Index, MyParentNode)
            AddtoTree("Flag?", MyBlockD.Flag, MyParentNode)
            i = i + 1
        Next
    End Sub
    Public Sub PopulateVertices(ByVal MyNode As System.Windows.Forms.TreeNode, ByVal MyM2 As M2Class)
        Dim MyParentNode As TreeNode
        Dim i As Integer
        ' Vertices is the only collection here that is checked for Nothing first. The others must
        ' be non-null arrays, or the For Each throws.
        If MyM2.M2File.Vertices Is Nothing Then Exit Sub
        i = 0
        For Each MyBlockV As M2VerticesStruct In MyM2.M2File.Vertices
            ' The integer i is converted implicitly to the node text, so the vertex nodes are
            ' labelled 0, 1, 2 and so on.
            MyParentNode = MyNode.Nodes.Add(i)
            AddToTreeArray("Position", MyBlockV.Position, MyParentNode)
            AddToTreeArray("BoneWeights", MyBlockV.BoneWeights, MyParentNode)
            AddToTreeArray("BoneIndices", MyBlockV.BoneIndices, MyParentNode)
            AddToTreeArray("NormalVector", MyBlockV.NormalVector, MyParentNode)
            AddToTreeArray("TextureCoordinates", MyBlockV.TextureCoordinates, MyParentNode)
            AddToTreeArray("Unknown", MyBlockV.Unknown, MyParentNode)
            i = i + 1
        Next
    End Sub
    ''' <summary>
    ''' All three parameters are untyped Objects, so Value, offset and Nodes resolve at run time. VB
    ''' late binding ignores case, so offset matches an Offset member. Numeric values go through
    ''' CDec to avoid exponent notation: a Single 1.5E-05 shows as "0.000015". The finished leaf
    ''' reads like "Flags:  3      Offset:  12". A value outside Decimal's range makes CDec throw
    ''' OverflowException.
    ''' </summary>
    Private Sub AddtoTree(ByVal tName, ByVal tVar, ByVal tNode)
        Dim tVariable As String
        If IsNumeric(tVar.Value) = True Then
            tVariable = CDec(tVar.Value).ToString
        Else
            tVariable = tVar.Value
        End If
        tNode.Nodes.Add(tName & ":  " & tVariable & "      Offset:  " & tVar.offset)
    End Sub
    Private Sub AddAnimeToTree(ByVal tName As String, ByVal tAnime As AnimationBlock, ByVal tNode As System.Windows.Forms.TreeNode)
        Dim i As Integer
        Dim tVariable As String
        Dim tValue As String
        Dim tNode2 As System.Windows.Forms.TreeNode
        Dim tNode3 As System.Windows.Forms.TreeNode
        ' DoEvents lets the form repaint while the tree fills, since every bone and particle block
        ' passes through here. It can also run other queued UI handlers before population
        ' finishes.
        System.Windows.Forms.Application.DoEvents()
        tNode2 = tNode.Nodes.Add(tName)
        AddtoTree("InterpolationType", tAnime.InterpolationType, tNode2)
        AddtoTree("GlobalSequenceID", tAnime.GlobalSequenceID, tNode2)
        AddtoTree("nInt", tAnime.nInt, tNode2)
        AddtoTree("oInt", tAnime.oInt, tNode2)
        ' IntData is a two-column array. Each row becomes one text leaf "start to end" built from
        ' columns 0 and 1. UBound reads only the row bound, and these leaves carry no offsets.
        If tAnime.IntData Is Nothing Then

        Else
            i = 0
            tNode3 = tNode2.Nodes.Add("INT DATA")
            For j As Integer = 0 To UBound(tAnime.IntData)
                tVariable = tAnime.IntData(j, 0).Value & " to " & tAnime.IntData(j, 1).Value
                tNode3.Nodes.Add(tVariable)
            Next
        End If
        AddtoTree("nTimestamp", tAnime.nTimestamp, tNode2)
        AddtoTree("oTimestamp", tAnime.oTimestamp, tNode2)
        ' When timestamps exist, each IntValue is shown through AddtoTree with its position as the
        ' label. Unlike the interval and value rows, these leaves keep their offsets.
        If tAnime.TimestampData Is Nothing Then

        Else
            i = 0
            tNode3 = tNode2.Nodes.Add("TIMESTAMP DATA")
            For Each tVar As IntValue In tAnime.TimestampData
                AddtoTree(i, tVar, tNode3)
                i = i + 1
            Next
        End If
        AddtoTree("nValue", tAnime.nValue, tNode2)
        AddtoTree("oValue", tAnime.oValue, tNode2)
        ' Returning early is the same as skipping, because the value data is the last part of the
        ' block.
        If tAnime.ValueData Is Nothing Then Exit Sub
        i = 0
        tNode3 = tNode2.Nodes.Add("VALUE DATA")
        For j As Integer = 0 To UBound(tAnime.ValueData)
            tVariable = ""
            ' UBound with dimension 2 gives the last column index, so a row of any width is
            ' flattened into one leaf. For a three-column row a, b, c the text is "  a  b  c",
            ' with two leading spaces.
            For l As Integer = 0 To UBound(tAnime.ValueData, 2)
                If IsNumeric(tAnime.ValueData(j, l).Value) = True And InStr(tAnime.ValueData(j, l).Value, "NaN") = True Then
                    tValue = CDec(tAnime.ValueData(j, l).Value).ToString
                Else
                    tValue = tAnime.ValueData(j, l).Value
                End If
                tVariable = tVariable & "  " & tValue
            Next
            tNode3.Nodes.Add(tVariable)
        Next
    End Sub
    ''' <summary>
    ''' tVar must be a one-dimensional array. UBound(Nothing) throws ArgumentNullException, and an
    ''' empty array (UBound -1) leaves the named node with no children.
    ''' </summary>
    Private Sub AddToTreeArray(ByVal tName, ByVal tVar, ByVal tNode)
        Dim TotLoops, c As Integer
        Dim tNode2 As TreeNode
        TotLoops = UBound(tVar)
        tNode2 = tNode.Nodes.Add(tName)
        ' Each element is passed to AddtoTree with its index as the label, so every element needs
        ' its own Value and Offset.
        For c = 0 To TotLoops
            AddtoTree(c, tVar(c), tNode2)
        Next
    End Sub
End Module
