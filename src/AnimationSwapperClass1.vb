Module AnimationSwapperClass1

    Public SwapM2 As M2Class

    Public Sub LoadMySwapFile(ByVal tFile As String)
        SwapM2 = New M2Class

        SwapM2.FileLoc = tFile
        SwapM2.PopulateM2Data(False, False, False)
    End Sub

    Public Sub LoadAllInfo()
        LoadNames()
    End Sub

    ''' <summary>
    ''' Both lists get each animation id of the model once, as "name -- id". An id past the names
    ''' in AnimationData.csv reads as Unknown.
    ''' </summary>
    Public Sub PopulateSwapList(ByVal FromList As ListBox, ByVal ToList As ListBox)
        FromList.Items.Clear()
        ToList.Items.Clear()
        Dim tItem As String
        For Each tAnimation As M2AnimationStruct In SwapM2.M2File.Animation
            tItem = LookUpId(tAnimation.AnimationID.Value, Join(ACNames, ",")) & " -- " & tAnimation.AnimationID.Value
            If Not FromList.Items.Contains(tItem) Then
                FromList.Items.Add(tItem)
                ToList.Items.Add(tItem)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every entry with FromId takes the timestamps and moving speed of the first entry with ToId,
    ''' so FromId plays what ToId plays, and the model is saved in place.
    ''' </summary>
    Public Sub SwapAnimation(ByVal tM2 As M2Class, ByVal FromId As Integer, ByVal ToId As Integer)
        Dim tTo As M2AnimationStruct = Array.Find(tM2.M2File.Animation, Function(a) a.AnimationID.Value = ToId)

        For i = 0 To UBound(tM2.M2File.Animation)
            If tM2.M2File.Animation(i).AnimationID.Value = FromId Then
                tM2.M2File.Animation(i).StartTimestamp.Value = tTo.StartTimestamp.Value
                tM2.M2File.Animation(i).EndTimestamp.Value = tTo.EndTimestamp.Value
                tM2.M2File.Animation(i).Movingspeed.Value = tTo.Movingspeed.Value
            End If
        Next

        tM2.SaveM2Data(False, False, False)
    End Sub

End Module
