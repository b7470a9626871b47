Module MSClass1
    ''' <summary>
    ''' One entry per record of the Mount copy of CreatureDisplayInfo.dbc: Mounts(n) is record n + 1.
    ''' </summary>
    Public Mounts() As Mount

    ''' <summary>
    ''' The model path comes from CreatureModelData through the display's model id (field 2); Loc
    ''' is the model's folder, where its textures (fields 7 to 9) lie as BLPs.
    ''' </summary>
    Public Sub LoadMounts()
        Dim Displays(,) As String = LoadIntoArray(GlobalPath & "\data\Mount\CreatureDisplayInfo.dbc", Creature_Display_Info_String)
        Dim Models(,) As String = LoadIntoArray(GlobalPath & "\data\Mount\CreatureModelData.dbc", "int,int,string")
        Dim ModelPaths As New Dictionary(Of String, String)
        Dim Count As Integer
        For n = 0 To UBound(Models)
            ModelPaths(Models(n, 0)) = Models(n, 2)
        Next
        ReDim Mounts(UBound(Displays))
        For n = 0 To UBound(Displays)
            With Mounts(n)
                If Not ModelPaths.TryGetValue(Displays(n, 1), .Path) Then .Path = ""
                .Loc = Left(.Path, InStrRev(.Path, "\"))
                .ShortName = Mid(.Path, Len(.Loc) + 1)
                If InStr(.ShortName, ".") Then .ShortName = Left(.ShortName, InStrRev(.ShortName, ".") - 1)
                ReDim .BLPs(2)
                Count = 0
                For t = 6 To 8
                    If Len(Displays(n, t)) > 0 Then
                        .BLPs(Count).Name = Displays(n, t)
                        .BLPs(Count).Path = .Loc & Displays(n, t) & ".blp"
                        Count += 1
                    End If
                Next
                ReDim Preserve .BLPs(Count - 1)
                .HasBlps = Count > 0
            End With
        Next
    End Sub

    Public Sub PopulateMountList(ByVal FromList As ListBox, ByVal ToList As ListBox)
        Dim Items(UBound(Mounts)) As String
        For n = 0 To UBound(Mounts)
            Items(n) = Mounts(n).ShortName
            If Mounts(n).HasBlps Then Items(n) &= " " & Mounts(n).BLPs(0).Name
            Items(n) &= " -- " & n
        Next
        FromList.Items.Clear()
        ToList.Items.Clear()
        FromList.Items.AddRange(Items)
        ToList.Items.AddRange(Items)
    End Sub

    ''' <summary>
    ''' The "from" display takes the model id and the texture fields of the "to" display as they
    ''' stand (the texture fields hold offsets into the string block, which stays as it is). The
    ''' Mount copy keeps the change, so a later swap builds on it; the archive is built anew.
    ''' </summary>
    Public Sub SwapMount(ByVal FromIndex As Integer, ByVal ToIndex As Integer, ByVal MpqPath As String)
        Dim DBCPath As String = GlobalPath & "\data\Mount\CreatureDisplayInfo.dbc"
        Dim Header As DBCVars.DBCHeader = GetDBCHeader(DBCPath)
        For Each Field As Integer In New Integer() {2, 7, 8, 9}
            WriteDBCValue(Header, DBCPath, FromIndex + 1, Field, "int", ReadDBCValue(Header, DBCPath, ToIndex + 1, Field, "int"))
        Next
        Mounts(FromIndex) = Mounts(ToIndex)
        If IO.File.Exists(MpqPath) Then IO.File.Delete(MpqPath)
        MPQAddFile(MpqPath, DBCPath, "DBFilesClient\CreatureDisplayInfo.dbc")
        TagMpq(MpqPath)
    End Sub
End Module
