''' <summary>
''' Converts between the packed values kept in LightInt and what the editor's controls show, and
''' edits LightInt rows. Colors are 32-bit AARRGGBB values built by GetIntOfBox and split by
''' DecToRGB. Times are counted in half-minutes, written by ConvertFromTime and shown by
''' ConvertToTime and ConvertToTime2. AddColor and DeleteColor keep a row's count in column 2 in
''' step with its times from column 3 and its colors from column 20, and SelectByTag finds tree
''' nodes by the tags set when the trees are filled.
''' </summary>
Module SBClass2
    ''' <summary>
    ''' Right(..., 2) keeps only the low byte of mA. Alpha 255 with a red box gives &amp;hFFFF0000,
    ''' which is 4294901760.
    ''' </summary>
    Public Function GetIntOfBox(ByVal mA As UInt32, ByVal ColorDisp As PictureBox) As UInt32
        Dim R As String = Right("00" & Hex(ColorDisp.BackColor.R), 2)
        Dim G As String = Right("00" & Hex(ColorDisp.BackColor.G), 2)
        Dim B As String = Right("00" & Hex(ColorDisp.BackColor.B), 2)
        Dim A As String = Right("00" & Hex(mA), 2)
        Dim tHex As String = A & R & G & B
        Return CUInt("&h" & tHex)
    End Function
    Public Function ConvertFromTime(ByVal Combo1 As ComboBox, ByVal Combo2 As ComboBox, ByVal Combo3 As ComboBox) As UInt32
        Dim tHour, tMin As Integer
        tHour = Integer.Parse(Combo1.Text)
        tMin = Integer.Parse(Combo2.Text)
        ' Times use 120 half-minutes per hour, so 3:30 PM gives 15 * 120 + 30 * 2 = 1860. The next
        ' two lines map 12 AM to hour 0 and keep 12 PM at hour 12.
        If Combo3.Text = "PM" Then tHour += 12
        If tHour = 12 And Combo3.Text = "AM" Then tHour = 0 'Fix it a bit
        If Integer.Parse(Combo1.Text) = 12 And Combo3.Text = "PM" Then tHour = 12
        ConvertFromTime = tHour * 120 + tMin * 2

    End Function
    Public Function ConvertToTime(ByVal tTime As UInt32, ByVal Combo1 As ComboBox, ByVal Combo2 As ComboBox, ByVal Combo3 As ComboBox) As String
        ConvertToTime = ""
        ' Reverses ConvertFromTime: 1860 splits into hour 15 and 60 half-minutes, which halve to
        ' 30 and give 3:30 PM in the three combo boxes.
        Dim tHour As Integer = Math.Floor(tTime / 120)
        Dim tMin As Integer = tTime - (tHour * 120)
        Dim TheAm As String
        If tHour > 12 Then tHour -= 12 : TheAm = "PM" Else TheAm = "AM"
        ' The leftover half-minutes are halved and rounded to a whole minute count.
        tMin = (tMin / 120) * 60
        Dim tString As String
        If Len(tMin.ToString) <= 1 Then tString = Right("00" & tMin.ToString, 2) Else tString = tMin.ToString
        ' Hour 12 is shown as PM and hour 0 as 12 AM, so 0 reads 12:00 AM and 1440 reads 12:00 PM.
        If tHour = 12 And TheAm = "AM" Then TheAm = "PM" 'Fix it a bit
        If tHour = 0 And TheAm = "AM" Then tHour = 12
        Combo1.Text = tHour
        Combo2.Text = tString
        Combo3.Text = TheAm
        ConvertToTime = tHour & ":" & tString & " " & TheAm
    End Function
    ''' <summary>
    ''' Does the same conversion as ConvertToTime without touching any controls; PopulateLightInt
    ''' uses it for node labels.
    ''' </summary>
    Public Function ConvertToTime2(ByVal tTime As UInt32) As String
        ConvertToTime2 = ""
        Dim tHour As Integer = Math.Floor(tTime / 120)
        Dim tMin As Integer = tTime - (tHour * 120)
        Dim TheAm As String
        If tHour > 12 Then tHour -= 12 : TheAm = "PM" Else TheAm = "AM"
        tMin = (tMin / 120) * 60
        Dim tString As String
        If Len(tMin.ToString) <= 1 Then tString = Right("00" & tMin.ToString, 2) Else tString = tMin.ToString
        If tHour = 12 And TheAm = "AM" Then TheAm = "PM" 'Fix it a bit
        If tHour = 0 And TheAm = "AM" Then tHour = 12
        Return tHour & ":" & tString & " " & TheAm
    End Function

    Public Function RealVal(ByVal tVal As Single) As Single
        ' Zero passes through unchanged, and any other value v becomes 17066.666 - v, so 1066.666
        ' gives about 16000.
        If tVal = 0 Then Return 0
        Return 17066.666F - tVal
    End Function

    ''' <summary>
    ''' Pads tVal to eight hex digits and splits them as AARRGGBB. The alpha byte goes to tA as
    ''' text, and the returned color always has alpha 255.
    ''' </summary>
    Public Function DecToRGB(ByVal tVal As ULong, ByVal tA As TextBox) As Color
        Dim tHex As String = Right("00000000" & Hex(tVal), 8)
        Dim tAlpha As String = Val("&h" & Left(Right(tHex, 8), 2))
        tA.Text = tAlpha
        Dim tRed As String = Val("&h" & Left(Right(tHex, 6), 2))
        Dim tGreen As String = Val("&h" & Left(Right(tHex, 4), 2))
        Dim tBlue As String = Val("&h" & Left(Right(tHex, 2), 2))
        Return Color.FromArgb(255, tRed, tGreen, tBlue)
    End Function

    Public Sub DeleteColor(ByVal tOffset As Integer, ByVal tNumberDel As Integer)
        Dim CurrentNumber As Integer = LightInt(tOffset, 2)
        ' Moves later entries down one slot in both the time and color columns. With 3 entries,
        ' deleting index 0 moves slots 1 and 2 into slots 0 and 1.
        For X As Integer = tNumberDel To CurrentNumber - 2
            LightInt(tOffset, 3 + X) = LightInt(tOffset, 3 + X + 1)
            LightInt(tOffset, 20 + X) = LightInt(tOffset, 20 + X + 1)
        Next
        ' The freed last slot gets this fixed value before the count drops by one.
        LightInt(tOffset, 3 + CurrentNumber - 1) = 3435973836
        LightInt(tOffset, 20 + CurrentNumber - 1) = 3435973836
        LightInt(tOffset, 2) = CurrentNumber - 1
    End Sub

    Public Function AddColor(ByVal tOffset As Integer, ByVal TheTime As UInt32, ByVal TheColor As UInt32) As Boolean
        AddColor = True
        Dim CurrentNumber As Integer = LightInt(tOffset, 2)
        ' Refuses once a row holds 14 entries, so the highest columns written are 16 and 33.
        If CurrentNumber >= 14 Then Return False
        LightInt(tOffset, 3 + CurrentNumber) = TheTime.ToString
        LightInt(tOffset, 20 + CurrentNumber) = TheColor.ToString
        LightInt(tOffset, 2) = CurrentNumber + 1

    End Function

    ''' <summary>
    ''' Uses the late-bound Scripting.FileSystemObject and joins the two arguments with no
    ''' separator, so Path must end in one. Returns True when the folder is created and False when
    ''' it already exists.
    ''' </summary>
    Public Function CreateNewFolder(ByVal Path, ByVal NewFolderName)
        Dim FSO, fol
        FSO = CreateObject("Scripting.FileSystemObject")
        Dim NewPath As Object = Path & NewFolderName
        If Not FSO.FolderExists(NewPath) Then
            FSO.CreateFolder(NewPath)
            CreateNewFolder = True
        Else
            CreateNewFolder = False
        End If
        FSO = Nothing
    End Function

    ''' <summary>
    ''' Searches depth-first, each node before its children, comparing Tag as lower-case text with
    ''' tTag. The first match is selected and focused, and the result stays False when nothing
    ''' matches.
    ''' </summary>
    Public Function SelectByTag(ByVal tTag As String, ByVal MyTree As TreeNodeCollection, ByVal MyTreeView As TreeView) As Boolean
        Dim myNode As TreeNode
        Dim myNodeCl As TreeNodeCollection
        For x As Integer = 0 To MyTree.Count - 1
            myNode = MyTree(x)
            If LCase(myNode.Tag) = LCase(tTag) Then
                SelectByTag = True
                MyTreeView.SelectedNode = myNode
                MyTreeView.Focus()
                Exit Function
            End If
            myNodeCl = myNode.Nodes
            If myNodeCl.Count > 0 AndAlso SelectByTag(tTag, myNodeCl, MyTreeView) Then Return True
        Next
    End Function
End Module
