''' <summary>
''' Being a Structure, assigning it copies every field, but the Lights array in MOLT stays shared
''' between the copies.
''' </summary>
Public Structure WMORoot
    Public MOHD As MOHDinfo
    Public MOTX As ChunkInfo         ' Texture Chunk List
    Public MOMT As ChunkInfo         ' Texture Information Block List
    Public MOGN As ChunkInfo         ' Group Name List
    Public MOGI As ChunkInfo         ' Group Information List
    Public MOSB As ChunkInfo         ' Skybox (models/fullskybox.mdx is used no matter what)
    Public MOPV As ChunkInfo         ' Portal Vertices List
    Public MOPT As ChunkInfo         ' Portal Information List
    Public MOPR As ChunkInfo         ' Relationship Between Portals And Groups
    Public MOVV As ChunkInfo         ' Visible block vertices
    Public MOVB As ChunkInfo         ' Visible block list
    Public MOLT As MOLTinfo          ' Light List
    Public MODS As ChunkInfo         ' Doodad Set List
    Public MODN As ChunkInfo         ' Spawnable model list
    Public MODD As ChunkInfo         ' Doodad Instance List
    Public MFOG As ChunkInfo         ' Fog info list
    Public MCVP As ChunkInfo         ' Convext Volume Planes
End Structure
Public Structure MOHDinfo
    Public nTextures As IntValue
    Public nGroups As IntValue
    Public nPortals As IntValue
    Public nLights As IntValue
    Public nModels As IntValue
    Public nDoodads As IntValue
    Public nSets As IntValue

    Public Offset As Integer
    Public Size As Integer
End Structure

Public Structure cARGB
    Public A As ByteValue
    Public R As ByteValue
    Public G As ByteValue
    Public B As ByteValue
End Structure

Public Structure OffSetFix
    Public Translation As BlockStruct
    Public Rotation As BlockStruct
    Public Scaling As BlockStruct
End Structure

Public Structure XYZ
    Public X As SingleValue
    Public Y As SingleValue
    Public Z As SingleValue
End Structure

''' <summary>
''' Value is an Integer so the whole unsigned 16-bit range, 0 to 65535, fits without going negative.
''' </summary>
Public Structure UInt16Stuct
    Public Value As Integer
    Public Offset As Integer
End Structure
''' <summary>
''' Fields default to 0 and Nothing, so an unset pair looks the same as a zero stored at offset 0.
''' </summary>
Public Structure SingleValue
    Public Value As Single
    Public Offset As Integer
End Structure

Public Structure StringValue
    Public Value As String
    Public Offset As Integer
End Structure

Public Structure UIntValue
    Public Value As UInt32
    Public Offset As Integer
End Structure

Public Structure MOLTinfo
    ''' <summary>
    ''' Nothing until an array is assigned, so check it before indexing.
    ''' </summary>
    Public Lights() As MOLTlights
    Public Offset As Integer
    Public Size As Integer
End Structure

Public Structure MOLTlights
    Public Color As cARGB
    Public Position As XYZ
End Structure

Public Structure ChunkInfo
    Public Offset As Integer
    Public Size As Integer
End Structure

Public Structure IntValue
    Public Value As Integer
    Public Offset As Integer
End Structure

Public Structure Int16Stuct
    Public Value As Int16
    Public Offset As Integer
End Structure

Public Structure ByteValue
    Public Value As Byte
    Public Offset As Integer
End Structure

''' <summary>
''' The raw bytes of one animation block's int, timestamp and value arrays.
''' </summary>
Public Structure BlockStruct
    Public Int As ByteBlock
    Public TimeStamp As ByteBlock
    Public Value As ByteBlock
End Structure

Public Structure ByteBlock
    Public ByteData() As Byte
End Structure
