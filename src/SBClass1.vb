' Loads four binary tables (Map, Light, LightIntBand and LightParams) into module-level
' two-dimensional string arrays and shows them in TreeViews. StartUp checks that each file exists
' and reads it with Populate. It then calls FixArrays to build MapNames, an id-to-name lookup,
' from MapData, and LoadName to group light rows under their map names. PopulateLightInt lists one
' block of 18 LightInt rows as timed entries, and BlankIt zeroes that same block. ToBlocks and
' FromBlocks convert between the two units used for distances.
Imports System.IO

Module SBClass1
    ''' <summary>
    ''' Populate fills each table array with one row per record at indexes 1 to the record count.
    ''' Row 0 and column 0 stay unused, and numbers are kept as their string forms.
    ''' </summary>
    Public LightData(,) As String
    Public MapData(,) As String
    Public LightInt(,) As String
    Public LightPar(,) As String
    ''' <summary>
    ''' Indexed by map id and filled by FixArrays from MapData; ids that have no row stay Nothing.
    ''' </summary>
    Public MapNames() As String
    ''' <summary>
    ''' Populate adds this to column 6 of each Light row as the row is read.
    ''' </summary>
    Public GlobalAdd As Integer
    ''' <summary>
    ''' FromBlocks is the inverse; 36 * 533.3333 is about 19200, so ToBlocks(19200) is about 1 and
    ''' FromBlocks(1) is about 19200.
    ''' </summary>
    Public Function ToBlocks(ByVal tValue As Single) As Single
        Dim Multi As Single = 533.3333F
        Return tValue / 36 / Multi
    End Function
    Public Function FromBlocks(ByVal tValue As Single) As Single
        Dim Multi As Single = 533.3333F
        Return tValue * Multi * 36
    End Function
    ''' <summary>
    ''' Map.dbc comes from the Data\DBC folder beside the executable and is always checked as fatal.
    ''' The three light tables come from MainPath after GlobalFunctions.CapIt. A missing file ends
    ''' loading at that point and leaves the later arrays and the tree as they were; every path
    ''' returns True.
    ''' </summary>
    Public Function StartUp(ByVal MainPath As String, ByVal MyList As TreeView, ByVal isFatal As Boolean) As Boolean
        Dim ContentFolder As String = Path.GetDirectoryName(Application.ExecutablePath) & "\Data\DBC\"
        If CheckForMissingFile(ContentFolder & "Map.dbc", True) = False Then Return True
        Populate(ContentFolder & "Map.dbc", "map")
        Dim LightDBC As String = GlobalFunctions.CapIt(MainPath)

        If CheckForMissingFile(LightDBC & "Light.dbc", isFatal) = False Then Return True
        Populate(LightDBC & "Light.dbc", "light")
        If CheckForMissingFile(LightDBC & "LightIntBand.dbc", isFatal) = False Then Return True
        Populate(LightDBC & "LightIntBand.dbc", "lightint")
        If CheckForMissingFile(LightDBC & "LightParams.dbc", isFatal) = False Then Return True
        Populate(LightDBC & "LightParams.dbc", "lightpar")
        ' FixArrays must run after the Map load and before LoadName, because LoadName looks names
        ' up in MapNames.
        FixArrays()
        LoadName(MyList)
        Return True
    End Function

    Public Sub FixArrays()
        Dim I As Integer
        Dim MyMax As Integer = 0
        ' The string ids are compared as numbers, so ids 0, 1 and 530 leave MyMax at 530 and
        ' MapNames gets indexes 0 to 530.
        For I = 1 To UBound(MapData)
            If MapData(I, 1) > MyMax Then MyMax = MapData(I, 1)
        Next
        ReDim MapNames(MyMax)
        For I = 1 To UBound(MapData)
            MapNames(MapData(I, 1)) = MapData(I, 2)
        Next
    End Sub

    Public Sub LoadName(ByVal MyList As TreeView)
        MyList.Nodes.Clear()
        Dim MainPath As String = ""
        Dim MyNodeHold, MyNodeHold2 As TreeNode
        Dim tName As String
        Dim tID As Integer
        ' Adds one top-level node for each distinct map name, in the order the names first appear,
        ' and one child per light row labelled with column 6. Each child's Tag is the row index
        ' into LightData.
        For I = 1 To UBound(LightData)
            ' A map id above the largest id in MapData falls outside MapNames.
            tName = MapNames(LightData(I, 2))
            tID = LightData(I, 6)
            If AlreadyThere(tName, MyList) = True Then
                MyNodeHold = MyList.Nodes(FindIt(tName, MyList)).Nodes.Add("SkyBox ID:" & tID.ToString)
                MyNodeHold.Tag = I
            Else
                MyNodeHold = MyList.Nodes.Add(tName)
                MyNodeHold2 = MyNodeHold.Nodes.Add("SkyBox ID:" & tID.ToString)
                MyNodeHold2.Tag = I
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only top-level nodes are compared, case-insensitively; children are not searched.
    ''' </summary>
    Public Function AlreadyThere(ByVal tValue As String, ByVal MyList As TreeView) As Boolean
        AlreadyThere = False
        For x As Integer = 0 To MyList.Nodes.Count - 1
            If LCase(tValue) = LCase(MyList.Nodes(x).Text) Then Return True
        Next
    End Function

    ''' <summary>
    ''' LoadName calls this only after AlreadyThere has matched tName, so it returns the index of
    ''' the first case-insensitive match.
    ''' </summary>
    Public Function FindIt(ByVal tValue As String, ByVal MyList As TreeView) As Integer
        FindIt = 0
        For x As Integer = 0 To MyList.Nodes.Count
            If LCase(tValue) = LCase(MyList.Nodes(x).Text) Then Return x
        Next
    End Function

    Public Sub Populate(ByVal tFile As String, ByVal dbcType As String)
        Dim fs As New FileStream(tFile, FileMode.Open, FileAccess.ReadWrite) 'file stream
        Dim myRead As New BinaryReader(fs) 'read binary
        Dim myWrite As New BinaryWriter(fs) 'write binary
        Dim StrPtr As Integer
        Dim RowSize As Integer
        Dim I, J, K As Integer
        Dim L As Long
        K = 0
        ' Header as read here: the record count is at byte 4, the record size is at byte 12, and
        ' records start at byte 20.
        fs.Position = 4
        Dim myNumberOfEntries As Integer = myRead.ReadInt32() 'total number of entries
        Dim myDataOffset As Long
        ' Any other dbcType value resizes nothing and reads no rows, so the file is just closed.
        If dbcType = "map" Then
            ReDim MapData(myNumberOfEntries, 2)
        ElseIf dbcType = "light" Then
            ReDim LightData(myNumberOfEntries, 8)
        ElseIf dbcType = "lightint" Then
            ReDim LightInt(myNumberOfEntries, 35)
        ElseIf dbcType = "lightpar" Then
            ReDim LightPar(myNumberOfEntries, 4)
        End If
        fs.Position = 12
        RowSize = myRead.ReadInt32 'length of each line
        ' String fields hold offsets into the block that follows the records. With 10 records of
        ' 12 bytes, that block starts at 12 * 10 + 20 = 140.
        myDataOffset = (RowSize * myNumberOfEntries) + 20
        L = 20
        If dbcType = "light" Then
            For I = 1 To myNumberOfEntries
                ' Seeking to each record's start skips any bytes a row holds beyond the fields
                ' read.
                fs.Position = L
                ' The file order is two integers, five singles, then an integer. The last two
                ' singles fill columns 7 and 8 before the trailing integer lands in column 6.
                LightData(I, 1) = myRead.ReadInt32 'unknown value
                LightData(I, 2) = myRead.ReadInt32 'map id
                LightData(I, 3) = myRead.ReadSingle 'unknown value
                LightData(I, 4) = myRead.ReadSingle 'unknown value
                LightData(I, 5) = myRead.ReadSingle 'unknown value
                LightData(I, 7) = myRead.ReadSingle 'unknown value
                LightData(I, 8) = myRead.ReadSingle 'unknown value
                LightData(I, 6) = myRead.ReadInt32 + GlobalAdd 'unknown value
                L += RowSize
            Next
        ElseIf dbcType = "map" Then
            For I = 1 To myNumberOfEntries
                fs.Position = L
                MapData(I, 1) = myRead.ReadInt32 'unknown value
                StrPtr = myRead.ReadInt32 ' offset value
                ' GetString reads the name at its offset in the string block, and the next record
                ' seeks back to L.
                MapData(I, 2) = GetString(fs, myDataOffset + StrPtr) 'map name
                L += RowSize
            Next
        ElseIf dbcType = "lightint" Then
            For I = 1 To myNumberOfEntries
                fs.Position = L
                LightInt(I, 1) = myRead.ReadInt32 'unknown value
                LightInt(I, 2) = myRead.ReadInt32 'unknown value
                ' Columns 3 to 34 take 32 unsigned values that follow the two leading integers.
                For J = 3 To 34
                    LightInt(I, J) = myRead.ReadUInt32 'unknown value
                Next
                L += RowSize
            Next
        ElseIf dbcType = "lightpar" Then
            For I = 1 To myNumberOfEntries
                fs.Position = L
                LightPar(I, 1) = myRead.ReadInt32 'unknown value
                ' Three integers after the first one, and one more after the two singles, are read
                ' into K only to step past them.
                K = myRead.ReadInt32 'unknown value
                K = myRead.ReadInt32 'unknown value
                K = myRead.ReadInt32 'unknown value
                LightPar(I, 2) = myRead.ReadSingle 'unknown value
                LightPar(I, 3) = myRead.ReadSingle 'unknown value
                K = myRead.ReadInt32 'unknown value
                LightPar(I, 4) = myRead.ReadSingle 'unknown value
                L += RowSize
            Next
        End If
        fs.Close()
    End Sub

    ''' <summary>
    ''' Zeroes columns 1 to 34 of the 18 rows from tStart * 18 + 1 to tStart * 18 + 18, the rows
    ''' PopulateLightInt lists.
    ''' </summary>
    Public Sub BlankIt(ByVal tStart As Integer)
        Dim X, Y As Integer
        X = tStart * 18
        ' Column 2 holds the entry count used by PopulateLightInt, AddColor and DeleteColor, so
        ' each row in the block is left with no entries.
        For Y = 1 To 18
            For Z As Integer = 1 To 34
                LightInt(X + Y, Z) = 0
            Next
        Next
    End Sub

    Public Sub PopulateLightInt(ByVal tStart As Integer, ByVal MyList As TreeView)
        Dim tString As String
        Dim Num1, Num2 As Integer
        Dim Con1, Con2 As String
        Dim MyNodeHold, MyNodeHold2 As TreeNode
        Dim Add As Integer = 1
        MyList.Nodes.Clear()
        Dim Where As Integer = tStart * 18
        Dim MainTitle As String = ""
        For I = 0 + Add To 17 + Add
            If I = 0 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions1")
            ElseIf I = 1 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions2")
            ElseIf I = 2 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions3")
            ElseIf I = 3 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions4")
            ElseIf I = 4 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions5")
            ElseIf I = 5 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions6")
            ElseIf I = 6 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions7")
            ElseIf I = 7 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions8")
            ElseIf I = 8 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions9")
            ElseIf I = 9 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions10")
            ElseIf I = 10 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions11")
            ElseIf I = 11 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions12")
            ElseIf I = 12 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions13")
            ElseIf I = 13 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions14")
            ElseIf I = 14 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions15")
            ElseIf I = 15 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions16")
            ElseIf I = 16 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions17")
            ElseIf I = 17 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions18")
            ElseIf I = 18 + Add Then
                MainTitle = LangClass1.GetLangValue("SBOptions19")
            End If
            MyNodeHold = MyList.Nodes.Add(MainTitle)
            MyNodeHold.Tag = Where + I

            ' Column 2 gives the row's entry count. Entry J's time is read from column 3 + J and
            ' shown through ConvertToTime2.
            Num2 = LightInt(Where + I, 2)
            For J As Integer = 0 To Num2 - 1
                Con1 = LightInt(Where + I, 3 + J)
                Con2 = LightInt(Where + I, 20 + J)
                tString = ConvertToTime2(UInteger.Parse(Con1))
                MyNodeHold2 = MyNodeHold.Nodes.Add(tString)
                ' + binds before &, so the Tag is the row number, then '#', then J; for example,
                ' tStart 1, I 2 and J 3 give "20#3".
                MyNodeHold2.Tag = Where + I & "#" & J
            Next
        Next
        ' The second top-level node, at index 1, is left selected.
        MyList.SelectedNode = MyList.Nodes(1)
    End Sub

    ''' <summary>
    ''' Returns True when tFile exists. Otherwise it passes the upper-cased file name to ThrowError,
    ''' with the localized fatal prefix when isFatal is set, and returns False.
    ''' </summary>
    Public Function CheckForMissingFile(ByVal tFile As String, ByVal isFatal As Boolean) As Boolean
        CheckForMissingFile = True
        Dim FatalV As String
        Dim FileHold As String
        If isFatal = True Then FatalV = LangClass1.GetLangValue("Fatal") & " " Else FatalV = ""
        FileHold = UCase(Path.GetFileName(tFile))
        If File.Exists(tFile) = False Then
            ThrowError(FatalV & LangClass1.GetLangValue("GeneralMess13") & " " & FileHold, isFatal, NullEX)
            CheckForMissingFile = False
        End If
    End Function

End Module
