''' <summary>
''' What M2Class reads from a model file; every value keeps the file offset it was read from.
''' </summary>
Public Structure M2FileData
    ''' <summary>
    ''' Its nAnimations count is checked by ACfrm before any Animation entry is listed.
    ''' </summary>
    Public Header As M2HeaderStruct
    Public InternalName As String
    ''' <summary>
    ''' ACfrm edits entries by array index; AnimationSwapperClass1 finds them by AnimationID.
    ''' </summary>
    Public Animation() As M2AnimationStruct
    Public BlockC() As Int16Stuct
    Public BlockD() As BlockDStrct
    Public Bones() As M2BoneSturct
    Public BlockF() As Int16Stuct
    Public Vertices() As M2VerticesStruct
    Public Views() As M2ViewStruct
    Public Bounding(,) As SingleValue
    Public Attachments() As M2AttachmentStruct
    Public AttachmentLookup() As Int16Stuct
    Public Particles() As M2ParticleStruct
End Structure

''' <summary>
''' Each n/ofs pair is a block's count followed by its offset. Counting 4 bytes per field, nVertices
''' falls at byte 68 and ofsViews at byte 80, the positions MEModel reads directly.
''' </summary>
Public Structure M2HeaderStruct
    Public tFileTag As StringValue
    Public Version As StringValue
    Public ModelNameLength, ModelNameOffset, ModelType As IntValue
    Public nGlobalSequences, ofsGlobalSequences As IntValue
    Public nAnimations, ofsAnimations As IntValue
    Public nC, ofsC As IntValue
    Public nD, ofsD As IntValue
    Public nBones, ofsBones As IntValue
    Public nF, ofsF As IntValue
    Public nVertices, ofsVertices As IntValue
    Public nViews, ofsViews As IntValue
    Public nColors, ofsColors As IntValue
    Public nTextures, ofsTextures As IntValue
    Public nTransparency, ofsTransparency As IntValue
    Public nI, ofsI As IntValue
    Public nTexAnims, ofsTexAnims As IntValue
    Public nTexReplace, ofsTexReplace As IntValue
    Public nRenderFlags, ofsRenderFlags As IntValue
    Public nY, ofsY As IntValue
    Public nTexLookup, ofsTexLookup As IntValue
    Public nTexUnits, ofsTexUnits As IntValue
    Public nTransLookup, ofsTransLookup As IntValue
    Public nTexAnimLookup, ofsTexAnimLookup As IntValue
    Public RandomFloats() As SingleValue
    Public nBoundingTriangles, ofsBoundingTriangles As IntValue
    Public nBoundingVertices, ofsBoundingVertices As IntValue
    Public nBoundingNormals, ofsBoundingNormals As IntValue
    Public nAttachments, ofsAttachments As IntValue
    Public nAttachLookup, ofsAttachLookup As IntValue
    Public nAttachments_2, ofsAttachments_2 As IntValue
    Public nLights, ofsLights As IntValue
    Public nCameras, ofsCameras As IntValue
    Public nCameraLookup, ofsCameraLookup As IntValue
    Public nRibbonEmitters, ofsRibbonEmitters As IntValue
    Public nParticleEmitters, ofsParticleEmitters As IntValue
End Structure

''' <summary>
''' The n/o pairs follow the header's pattern of a count followed by an offset.
''' </summary>
Public Structure AnimationBlock
    Public InterpolationType As Int16Stuct
    Public GlobalSequenceID As Int16Stuct
    Public nInt, oInt As UIntValue
    Public nTimestamp, oTimestamp As UIntValue
    Public nValue, oValue As UIntValue
    Public IntData(,) As IntValue
    Public TimestampData() As IntValue
    Public ValueData(,) As SingleValue
End Structure

''' <summary>
''' ACfrm edits AnimationID, both timestamps, Movingspeed, PlaybackSpeed and NonLooping;
''' SwapAnimation copies only the two timestamps and Movingspeed between entries.
''' </summary>
Public Structure M2AnimationStruct
    ''' <summary>
    ''' Not unique within a file: PopulateSwapList lists each id once, and SwapAnimation rewrites
    ''' every entry carrying the from id.
    ''' </summary>
    Public AnimationID As UIntValue
    Public StartTimestamp As UIntValue
    Public EndTimestamp As UIntValue
    ''' <summary>
    ''' The only edited field held as Single; ACfrm parses its box with CType to Single.
    ''' </summary>
    Public Movingspeed As SingleValue
    ''' <summary>
    ''' ACfrm offers the values 0 to 3 for this field.
    ''' </summary>
    Public NonLooping As UIntValue
    Public Flags As UIntValue
    Public Unknown As UIntValue
    Public Zero As UIntValue
    Public PlaybackSpeed As UIntValue
    Public BoundingBox() As SingleValue
    Public Radius As SingleValue
    Public IndexNext As Int16Stuct
    Public Unknown2 As UInt16Stuct
End Structure

Public Structure BlockDStrct
    Public Index As Int16Stuct
    Public Flag As Int16Stuct
End Structure

Public Structure M2BoneSturct
    Public Index As IntValue
    Public Flags As IntValue
    Public ParentBoneID As Int16Stuct
    Public Geoid As Int16Stuct
    Public Unknown As IntValue
    Public AnimationBlock1 As AnimationBlock
    Public AnimationBlock2 As AnimationBlock
    Public AnimationBlock3 As AnimationBlock
    Public PivotPoint() As SingleValue
End Structure

Public Structure M2VerticesStruct
    Public Position() As SingleValue
    Public BoneWeights() As ByteValue
    Public BoneIndices() As ByteValue
    Public NormalVector() As SingleValue
    Public TextureCoordinates() As SingleValue
    Public Unknown() As SingleValue
End Structure

''' <summary>
''' Counting 4 bytes per field, nSubmesh sits at +24 of the view record. That matches where MEModel
''' reads the submesh count, after the index and triangle count/offset pairs.
''' </summary>
Public Structure M2ViewStruct
    Public nIndex, ofsIndex As UIntValue
    Public nTriangle, ofsTriangle As UIntValue
    Public nVertex, ofsVertex As UIntValue
    Public nSubmesh, ofsSubmesh As UIntValue
    Public nTexture, ofsTexture As UIntValue
    Public LOD As UIntValue
    ''' <summary>
    ''' 16-bit entries, as MEModel reads the view's vertex index list with ReadUInt16.
    ''' </summary>
    Public Indices() As UInt16Stuct
End Structure

Public Structure M2AttachmentStruct
    Public Id As UIntValue
    Public Bone As UIntValue
    Public Position() As SingleValue
End Structure

Public Structure M2ParticleStruct
    Public ID As IntValue
    Public Flags As IntValue
    Public Position() As SingleValue
    Public BoneID As Int16Stuct
    Public TextureID As Int16Stuct
    Public nInts1, oInts1 As UIntValue
    Public nInts2, oInts2 As UIntValue
    Public BlendingMode As Int16Stuct
    Public EmitterType As Int16Stuct
    Public ParticleType As Int16Stuct
    Public TextureTileRotation As Int16Stuct
    Public RowsOnTexture As Int16Stuct
    Public ColumnsOnTexture As Int16Stuct
    Public AnimationBlock() As AnimationBlock
    Public Midpoint As SingleValue
    Public ARGB() As cARGB
    Public ParticleSizes() As SingleValue
    Public Indices() As Int16Stuct
    Public Unknown1() As SingleValue
    Public Scaling() As SingleValue
    Public Slowdown As SingleValue
    Public ParticleRotation As SingleValue
    Public Unknown2() As SingleValue
    Public Unknown3() As SingleValue
End Structure
