Module SpellSwapClass1
    ''' <summary>
    ''' The 1-based field of the spell's visual in Spell.dbc, or -1 when the layout is unknown.
    ''' </summary>
    Public VisField As Integer = -1
    Public SpellHeader As DBCVars.DBCHeader
    Public SpellIds(,) As String

    ''' <summary>
    ''' The layout is told by the field count: 173 (1.12), 216 (2.4) and 234 (3.x) fields.
    ''' </summary>
    Public Sub LoadSpellDBC()
        Dim DBCPath As String = GlobalPath & "\data\DBC\Spell.dbc"
        SpellHeader = GetDBCHeader(DBCPath)
        Select Case SpellHeader.Fields
            Case 173 : VisField = 118
            Case 216 : VisField = 123
            Case 234 : VisField = 132
            Case Else
                VisField = -1
                ThrowError(LangClass1.GetLangValue("SpellMess1"), False, NullEX)
                Exit Sub
        End Select
        SpellIds = LoadIntoArray(DBCPath, "int")
    End Sub

    Public Sub CopyFiles()
        IO.File.Copy(GlobalPath & "\data\DBC\Spell.dbc", GlobalPath & "\data\Work\Spell.dbc", True)
    End Sub

    ''' <summary>
    ''' The spell with id FromId gets the visual of the spell with id ToId. An id not in the
    ''' table changes nothing.
    ''' </summary>
    Public Sub SwapValues(ByVal FromId As String, ByVal ToId As String)
        Dim WorkPath As String = GlobalPath & "\data\Work\Spell.dbc"
        Dim FromRec As Integer = -1, ToRec As Integer = -1
        For n = 0 To UBound(SpellIds)
            If SpellIds(n, 0) = Trim(FromId) Then FromRec = n + 1
            If SpellIds(n, 0) = Trim(ToId) Then ToRec = n + 1
        Next
        If FromRec = -1 Or ToRec = -1 Then Exit Sub
        WriteDBCValue(SpellHeader, WorkPath, FromRec, VisField, "int", ReadDBCValue(SpellHeader, WorkPath, ToRec, VisField, "int"))
    End Sub

    Public Sub RandomizeValues()
        Dim WorkPath As String = GlobalPath & "\data\Work\Spell.dbc"
        Dim Visuals(UBound(SpellIds)) As String
        Dim Pick As Integer, Temp As String
        For n = 0 To UBound(Visuals)
            Visuals(n) = ReadDBCValue(SpellHeader, WorkPath, n + 1, VisField, "int")
        Next
        Randomize()
        For n = UBound(Visuals) To 1 Step -1
            Pick = Int(Rnd() * (n + 1))
            Temp = Visuals(n) : Visuals(n) = Visuals(Pick) : Visuals(Pick) = Temp
            WriteDBCValue(SpellHeader, WorkPath, n + 1, VisField, "int", Visuals(n))
        Next
        WriteDBCValue(SpellHeader, WorkPath, 1, VisField, "int", Visuals(0))
    End Sub

    ''' <summary>
    ''' The archive is built anew, so a second build replaces the table of the first.
    ''' </summary>
    Public Sub MakeSpellSwapMpq(ByVal MpqPath As String)
        If IO.File.Exists(MpqPath) Then IO.File.Delete(MpqPath)
        MPQAddFile(MpqPath, GlobalPath & "\data\Work\Spell.dbc", "DBFilesClient\Spell.dbc")
    End Sub
End Module
