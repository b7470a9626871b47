' Edits light records held in the shared arrays LightData, LightPar and LightInt. StartUp fills
' MainTree from a data folder. Selecting a MainTree node copies that LightData row into the text
' boxes and alpha bars, and PopulateLightInt rebuilds LightIntTree with the row's time and color
' pairs. The Save buttons write the fields back into the arrays and rebuild the trees. Each write
' raises TotalChanges, which gates both the patch export and the reload prompt. The batch buttons
' delete pairs, either by slot number or by node text, in one zone or in every child of the
' selected node.
Imports System.math


Public Class SBfrm
    ''' <summary>
    ''' Map folder name drawn last; DisplayPrivateCLick calls ShowMap again only when this differs,
    ''' and StartFromScratch clears it so the next selection always redraws.
    ''' </summary>
    Public CurrentMap As String
    ''' <summary>
    ''' Result of the last ShowMap call, kept while later selections stay on the same map so the
    ''' spot can still be drawn without reloading tiles.
    ''' </summary>
    Public IsThereMaps As Boolean
    ''' <summary>
    ''' Edits since load or export; zero makes export refuse and lets a reload skip its
    ''' confirmation.
    ''' </summary>
    Public TotalChanges As Integer
    ''' <summary>
    ''' Form width captured at load; the form is widened to reveal MyBox and shrunk back to this
    ''' when a map has no tiles.
    ''' </summary>
    Public StartWidth As Integer
    ''' <summary>
    ''' Clears both trees and refills the two minute lists with 60 two-digit entries: Right("00"
    ''' &amp; 7, 2) gives "07" and Right("00" &amp; 42, 2) gives "42".
    ''' </summary>
    Private Sub StartFromScratch()
        Dim tMinute As Integer
        'Reset Every thing
        CurrentMap = ""
        IsThereMaps = False
        TotalChanges = 0
        MainTree.Nodes.Clear()
        LightIntTree.Nodes.Clear()
        BoxA2.Items.Clear()
        tMinute = 0
        Do Until tMinute = 60
            BoxA2.Items.Add(Strings.Right("00" & tMinute.ToString, 2))
            tMinute = tMinute + 1
        Loop
        BoxB2.Items.Clear()
        tMinute = 0
        Do Until tMinute = 60
            BoxB2.Items.Add(Strings.Right("00" & tMinute.ToString, 2))
            tMinute = tMinute + 1
        Loop
        ' StartWidth must already be set, or the form would shrink to 0 width. SBfrm_Load sets it
        ' just before the first call.
        Me.Width = StartWidth
    End Sub
    ''' <summary>
    ''' Fixes the form height, localizes it, records StartWidth, then loads the data folder beside
    ''' the executable.
    ''' </summary>
    Private Sub SBfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        localize()
        ' The form is cut 30 pixels below either GroupBox1 or Label3, so anything placed lower
        ' stays out of view.
        If IsSecretVersion Then
            GroupBox1.Visible = True
            Me.Height = GroupBox1.Top + GroupBox1.Height + 30
        Else
            Me.Height = Label3.Top + Label3.Height + 30
        End If
        Me.Text = LangClass1.GetLangValue("SkyBoxName") & " " & Me.Text
        StartWidth = Me.Width
        StartFromScratch()
        ' Set before StartUp runs; the LightPar lookups subtract whatever value it then holds from
        ' a record's column 6.
        GlobalAdd = -1
        Dim CurrentDir = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\"
        DataPath.Text = CurrentDir & "Data\DBC"
        ' Passes True on first load; ReloadBT passes False.
        StartUp(DataPath.Text, MainTree, True)
        Stats(LangClass1.GetLangValue("Loaded"))
    End Sub
    Public Sub localize()
        OpenFolderBt.Text = LangClass1.GetLangValue("OpenFolder")
        OpenFolder2.Text = LangClass1.GetLangValue("OpenFolder")
        Button5.Text = LangClass1.GetLangValue("Save")
        SaveColorBt.Text = LangClass1.GetLangValue("Save")
        Button1.Text = LangClass1.GetLangValue("Save")
        SaveBT.Text = LangClass1.GetLangValue("Save")
        Group7.Text = LangClass1.GetLangValue("Save")
        ReloadBT.Text = LangClass1.GetLangValue("Load")
        Group1.Text = LangClass1.GetLangValue("SBGroup1")
        Group2.Text = LangClass1.GetLangValue("SBGroup2")
        Group3.Text = LangClass1.GetLangValue("SBGroup3")
        Group4.Text = LangClass1.GetLangValue("SBGroup4")
        Group5.Text = LangClass1.GetLangValue("SBGroup5")
        Group6.Text = LangClass1.GetLangValue("SBGroup6")
        AlphaLlb1.Text = LangClass1.GetLangValue("SBAlpha")
        Label5.Text = LangClass1.GetLangValue("SBAlpha")
        GroupBox5.Text = LangClass1.GetLangValue("SBTime")
        GroupBox7.Text = LangClass1.GetLangValue("SBTime")
        AddBt.Text = LangClass1.GetLangValue("SBAdd")
        DeleteBT.Text = LangClass1.GetLangValue("SBDelete")
        MyLbl1.Text = LangClass1.GetLangValue("SBLbl1")
        MyLbl2.Text = LangClass1.GetLangValue("SBLbl2")
        MyLbl3.Text = LangClass1.GetLangValue("SBLbl3")
        MyLbl4.Text = LangClass1.GetLangValue("SBLbl4")
        MyLbl5.Text = LangClass1.GetLangValue("SBLbl5")
        MyLbl6.Text = LangClass1.GetLangValue("SBLbl6")
    End Sub
    ''' <summary>
    ''' Works out which map folder the selected light belongs to, redraws the map only on a change,
    ''' then marks the light's position on MyBox.
    ''' </summary>
    Public Sub DisplayPrivateCLick()
        Dim CurrentMapObject As String
        Dim CurrentTilePath As String
        Dim MapPath As String
        Dim OuterRadius As UInteger
        Dim InnerRadius As UInteger
        ' Nodes with an empty or missing Tag, for which Len returns 0, are not records and are
        ' skipped.
        If Len(MainTree.SelectedNode.Tag) > 0 Then
            'Lets FIgure out the Map and Paths
            MapPath = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Data\Maps\"
            Dim Idx As Integer 'Basic Index Pointer
            Idx = Integer.Parse(MainTree.SelectedNode.Tag)
            ' Column 2 is the map id. MapNames turns it into the folder name under Data\Maps.
            CurrentMapObject = MapNames(LightData(Idx, 2))
            CurrentTilePath = MapPath & CurrentMapObject & "\"
            If CurrentMap = CurrentMapObject Then '>> Are we the same map as the last time
                'There is no need to .... anything
            Else
                IsThereMaps = ShowMap(CurrentTilePath, MyBox) '>> Smart Function does it all for you
                ' Only runs when the map changed, so a map without tiles leaves the form at its
                ' starting width.
                If IsThereMaps = False Then Me.Width = StartWidth
                CurrentMap = CurrentMapObject
            End If
            If IsThereMaps Then
                Me.Width = MyBox.Left + MyBox.Width + 15
                ' Radii are rounded to whole numbers before ShowSpot: 12.6 becomes 13, and
                ' Math.Round's default banker's rounding turns 12.5 into 12.
                InnerRadius = Round(Single.Parse(LightData(Idx, 7)), 0)
                OuterRadius = Round(Single.Parse(LightData(Idx, 8)), 0)
                ' Columns 3 and 5 are the position, the same pair shown divided by 36 in TextBox3
                ' and TextBox4.
                ShowSpot(Single.Parse(LightData(Idx, 3)), Single.Parse(LightData(Idx, 5)), MyBox, InnerRadius, OuterRadius)
            End If
        End If
    End Sub
    Private Sub MainTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles MainTree.AfterSelect
        ' Any failing line, such as a parse of a bad value or a bar value out of range, is
        ' skipped, so the editors can end up partly filled.
        On Error Resume Next
        If MainTree.SelectedNode.Tag <> 0 Then
            Dim LightDataINdex As Integer
            Dim Alpha1 As Integer
            Dim Alpha2 As Integer
            Dim Alpha3 As Integer
            LightDataINdex = Integer.Parse(MainTree.SelectedNode.Tag)
            IDText.Text = LightData(LightDataINdex, 6)
            ' Stored coordinates are divided by 36 for display, so 3600 becomes 100 before
            ' RealVal; SaveBT multiplies by 36 to go back.
            TextBox3.Text = RealVal(Single.Parse(LightData(LightDataINdex, 3) / 36))
            TextBox4.Text = RealVal(Single.Parse(LightData(LightDataINdex, 5) / 36))
            ' ToBlocks here pairs with FromBlocks in SaveBT for the inner and outer radii in
            ' columns 7 and 8.
            InnTxt.Text = ToBlocks(Single.Parse(LightData(LightDataINdex, 7)))
            OutTxt.Text = ToBlocks(Single.Parse(LightData(LightDataINdex, 8)))

            Dim ParIndex As Integer
            'Alpha 1
            ParIndex = Integer.Parse(LightData(LightDataINdex, 6)) - GlobalAdd
            ' Stored fractions become percentages: 0.75 gives 75 on the bar and "75%" on the
            ' label.
            Alpha1 = CType(LightPar(ParIndex, 2).ToString * 100, Single)
            Alpha1Bar.Value = Alpha1
            Alpha1Lbl.Text = Alpha1Bar.Value & "%"

            'Alpha 2
            Alpha2 = CType(LightPar(ParIndex, 3).ToString * 100, Single)
            Alpha2Bar.Value = Alpha2
            Alpha2Lbl.Text = Alpha2Bar.Value & "%"

            'Alpha 3
            Alpha3 = CType(LightPar(ParIndex, 4).ToString * 100, Single)
            Alpha3Bar.Value = Alpha3
            Alpha3Lbl.Text = Alpha3Bar.Value & "%"


            ' Rebuilds the pair tree for this light's id, then selects its second top node, which
            ' fires LightIntTree_AfterSelect; with fewer than two nodes the error is skipped.
            PopulateLightInt(Integer.Parse(LightData(LightDataINdex, 6)), LightIntTree)
            LightIntTree.SelectedNode = LightIntTree.Nodes(1)
            Dim MyX, MyZ, MyY, MyY2, MyID As String
            ' Uses the same 36 scaling as the text boxes; the command lists the map id, then Y
            ' before X, with a fixed height of 200.
            MyX = RealVal(Single.Parse(LightData(LightDataINdex, 3) / 36)).ToString
            MyZ = "200"
            MyY = RealVal(Single.Parse(LightData(LightDataINdex, 5) / 36)).ToString
            MyID = LightData(LightDataINdex, 2)
            WorldPortTXT.Text = ".worldport " & MyID & " " & MyY & " " & MyX & " " & MyZ

            DisplayPrivateCLick()

        End If
    End Sub
    ''' <summary>
    ''' Only "row#slot" tags are pairs; the time is read from column 3+slot and the color from
    ''' column 20+slot, so "4#2" reads LightInt(4,5) and LightInt(4,22).
    ''' </summary>
    Private Sub LightIntTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles LightIntTree.AfterSelect
        Dim ColorValue As UInteger
        Dim MyRay() As String
        If InStr(LightIntTree.SelectedNode.Tag, "#") Then
            MyRay = Split(LightIntTree.SelectedNode.Tag, "#")
            Dim RowIndex As Integer
            Dim SlotIndex As Integer
            RowIndex = ULong.Parse(MyRay(0))
            SlotIndex = ULong.Parse(MyRay(1))
            ColorValue = LightInt(RowIndex, 20 + SlotIndex)
            ColorDisp.BackColor = DecToRGB(ColorValue, AText1)
            ConvertToTime(LightInt(RowIndex, 3 + SlotIndex), BoxA1, BoxA2, BoxA3)
        End If
    End Sub

    ''' <summary>
    ''' Writes the editors back into the selected LightData row, reversing the scaling done on
    ''' selection.
    ''' </summary>
    Private Sub SaveBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBT.Click
        If Len(MainTree.SelectedNode.Tag) = 0 Then Exit Sub
        Dim MyTag As String
        ' Tag is taken before LoadName rebuilds MainTree, because the old nodes are replaced and
        ' the selection must be found again by tag.
        MyTag = MainTree.SelectedNode.Tag
        Dim LightDataINdex As Integer
        LightDataINdex = Integer.Parse(MainTree.SelectedNode.Tag)
        LightData(LightDataINdex, 3) = RealVal(TextBox3.Text) * 36
        LightData(LightDataINdex, 5) = RealVal(TextBox4.Text) * 36
        ' Changing the id points the row at another LightPar row and pair group, which is why the
        ' pair tree is rebuilt from IDText.
        LightData(LightDataINdex, 6) = IDText.Text
        LightData(LightDataINdex, 7) = FromBlocks(Single.Parse(InnTxt.Text))
        LightData(LightDataINdex, 8) = FromBlocks(Single.Parse(OutTxt.Text))
        LoadName(MainTree)
        PopulateLightInt(Integer.Parse(IDText.Text), LightIntTree)
        SelectByTag(MyTag, MainTree.Nodes, MainTree)
        TotalChanges = TotalChanges + 1
        Stats(LangClass1.GetLangValue("SaveDone"))
    End Sub

    ''' <summary>
    ''' Exports the edited data. IntSave writes to the save folder and MakeMpq builds the archive.
    ''' The patch file name is worked out before MakeMpq runs and is then handed to TagMpq.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim SavePath As String
        If TotalChanges = 0 Then
            ThrowError(LangClass1.GetLangValue("GeneralMess14"), False, NullEX)
            Exit Sub
        End If
        Stats(LangClass1.GetLangValue("Saving"))
        SavePath = Me.SavePath.Text
        IntSave(SavePath, "")
        Dim PatchFile As String = CapIt(SavePath) & "patch-" & FindAnyPatch(SavePath) & ".mpq"
        MakeMpq(SavePath)
        TotalChanges = 0
        TagMpq(PatchFile)
        YourDone()
    End Sub
    Private Sub DeleteBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBT.Click
        DeleteItSub(LightIntTree.SelectedNode.Tag, True, False)
    End Sub
    ''' <summary>
    ''' Deletes one pair given by a "row#slot" tag. A row whose column 2 equals 1 counts as holding
    ''' its last entry, and deleting it needs either the prompt or DeleteLast. The result is True
    ''' only when that last-entry branch was taken, deleted or not; ordinary deletes and tags
    ''' without "#" return False.
    ''' </summary>
    Private Function DeleteItSub(ByVal TagText As String, ByVal Prompt As Boolean, ByVal DeleteLast As Boolean) As Boolean
        DeleteItSub = False
        Dim DeleteChosen As MsgBoxResult
        If LightIntTree.Nodes.Count = 0 Then Exit Function
        Dim MyRay() As String
        Dim MyTag As String
        Dim RowIndex As Integer
        Dim SlotIndex As Integer
        MyTag = TagText
        If InStr(MyTag, "#") Then
            MyRay = Split(MyTag, "#")
            RowIndex = Integer.Parse(MyRay(0))
            SlotIndex = Integer.Parse(MyRay(1))
            If LightInt(RowIndex, 2) = 1 Then
                DeleteItSub = True
                If Prompt Then
                    DeleteChosen = MsgBox("You are about to Delete the last Entry in this Group if you do this bad things could or could not result are you sure you wish to go on?", MsgBoxStyle.YesNo)
                Else
                    If DeleteLast Then
                        DeleteChosen = MsgBoxResult.Yes
                    Else
                        ' Nothing is not Yes, so a silent call without DeleteLast leaves the last
                        ' entry alone.
                        DeleteChosen = Nothing
                    End If
                End If

                If DeleteChosen = MsgBoxResult.Yes Then
                    DeleteColor(RowIndex, SlotIndex)
                    PopulateLightInt(Integer.Parse(IDText.Text), LightIntTree)
                    TotalChanges = TotalChanges + 1
                End If

            Else
                DeleteColor(RowIndex, SlotIndex)
                PopulateLightInt(Integer.Parse(IDText.Text), LightIntTree)
                ' When the deleted pair was the band's last, its slot is gone and the one before it
                ' is selected.
                If Not SelectByTag(MyTag, LightIntTree.Nodes, LightIntTree) Then
                    SelectByTag(RowIndex.ToString() & "#" & (SlotIndex - 1).ToString, LightIntTree.Nodes, LightIntTree)
                End If
                TotalChanges = TotalChanges + 1
                Stats("Deleted")
            End If
        Else
            ' Group nodes carry a tag without "#", so choosing one reports an error instead of
            ' deleting.
            ThrowError(LangClass1.GetLangValue("GeneralMess15"), False, NullEX)
        End If
    End Function
    
    ''' <summary>
    ''' Only picks the color for a new pair; nothing is stored until AddBt runs.
    ''' </summary>
    Private Sub ColorDisp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorDisp2.Click
        COLORD.Color = ColorDisp2.BackColor
        If COLORD.ShowDialog = DialogResult.OK Then
            ColorDisp2.BackColor = COLORD.Color
        End If
    End Sub

    ''' <summary>
    ''' Adds a pair to the selected node's row, using the alpha from AText2, the color from
    ''' ColorDisp2 and the time from BoxB1 to BoxB3.
    ''' </summary>
    Private Sub AddBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBt.Click
        Dim MyTag As String
        Dim MyTag2 As String
        Dim MyRay() As String
        Dim NewColor As UInteger
        If LightIntTree.Nodes.Count = 0 Then Exit Sub
        MyTag = LightIntTree.SelectedNode.Tag
        MyTag2 = MyTag

        ' Appending "#0" keeps the row number as the first field whether or not the tag already
        ' held a slot: "4" becomes "4#0" and "4#2" becomes "4#2#0", and both give row 4.
        If Not InStr(MyTag, "#") Then MyTag = MyTag & "#0"
        MyRay = Split(MyTag, "#")
        NewColor = GetIntOfBox(Integer.Parse(AText2.Text), ColorDisp2)

        Dim TimeNum As UInteger
        TimeNum = ConvertFromTime(BoxB1, BoxB2, BoxB3)
        ' AddColor returning False is reported and leaves the tree and the counter unchanged.
        If AddColor(UInteger.Parse(MyRay(0)), TimeNum, NewColor) = False Then
            ThrowError(LangClass1.GetLangValue("GeneralMess16"), False, NullEX)
        Else
            PopulateLightInt(Integer.Parse(IDText.Text), LightIntTree)
            ' Reselects by the unaltered tag, because the rebuild replaced every node.
            SelectByTag(MyTag2, LightIntTree.Nodes, LightIntTree)
            TotalChanges = TotalChanges + 1
            Stats("Added")
        End If

    End Sub

    ''' <summary>
    ''' Picking a color here saves it straight away to the selected pair.
    ''' </summary>
    Private Sub ColorDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorDisp.Click
        COLORD.Color = ColorDisp.BackColor
        If COLORD.ShowDialog = DialogResult.OK Then
            ColorDisp.BackColor = COLORD.Color
            SaveColorClick()
        End If
    End Sub
    ''' <summary>
    ''' Writes the A boxes' time to column 3+slot and the color from AText1 and ColorDisp to column
    ''' 20+slot, then rebuilds and reselects the pair.
    ''' </summary>
    Public Sub SaveColorClick()
        Dim MyTag, MyTag2(), MyTime As String
        Dim ColorValue As UInteger
        Dim ItemID As Integer
        Dim TimeID As Integer
        Dim MyrayI() As String
        If LightIntTree.Nodes.Count = 0 Then Exit Sub
        If InStr(LightIntTree.SelectedNode.Tag, "#") Then
            MyTag = LightIntTree.SelectedNode.Tag
            MyTag2 = Split(LightIntTree.SelectedNode.Tag, "#")
            ItemID = Integer.Parse(MyTag2(0))
            TimeID = Integer.Parse(MyTag2(1))
            ' Tag "4#2" writes the time to LightInt(4,5) and the color to LightInt(4,22).
            LightInt(ItemID, 3 + TimeID) = ConvertFromTime(BoxA1, BoxA2, BoxA3)

            ColorValue = GetIntOfBox(UInteger.Parse(AText1.Text), ColorDisp)
            LightInt(ItemID, 20 + TimeID) = ColorValue
            PopulateLightInt(Integer.Parse(IDText.Text), LightIntTree)
            SelectByTag(MyTag, LightIntTree.Nodes, LightIntTree)

            TotalChanges = TotalChanges + 1
            Stats("Changes Saved")
        End If
    End Sub
    Private Sub SaveColorBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveColorBt.Click
        SaveColorClick()
    End Sub

    Private Sub MainTree_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainTree.DoubleClick
        DisplayPrivateCLick()
    End Sub

    Private Sub OpenFolderBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderBt.Click
        If FB1.ShowDialog = Windows.Forms.DialogResult.OK Then SavePath.Text = FB1.SelectedPath
    End Sub

    ''' <summary>
    ''' Asks first only when edits are pending, then clears the form and reloads from DataPath with
    ''' StartUp's flag set to False.
    ''' </summary>
    Private Sub ReloadBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadBT.Click
        Dim Answer As MsgBoxResult
        If TotalChanges = 0 Then
            ' With no pending changes the reload goes ahead without asking.
            Answer = MsgBoxResult.Yes
        Else
            Answer = MsgBox(LangClass1.GetLangValue("GeneralMess26"), MsgBoxStyle.YesNo)
        End If
        If Answer = MsgBoxResult.Yes Then
            Stats(LangClass1.GetLangValue("Loading"))
            StartFromScratch()
            StartUp(DataPath.Text, MainTree, False)
            Stats(LangClass1.GetLangValue("LoadDone"))
        End If
    End Sub

    Private Sub IDText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IDText.KeyPress
        ' Lets through only digits (48 to 57), "." (46) and backspace (8); any other key is
        ' swallowed.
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

    ''' <summary>
    ''' Same filter as IDText, but it has no Handles clause, so it runs only if wired to a control
    ''' somewhere else.
    ''' </summary>
    Private Sub TimeTxt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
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

    Private Sub AText1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AText1.KeyPress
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
    Private Sub TimeTxt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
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

    Private Sub AText2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AText2.KeyPress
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

    Private Sub BoxA3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxA3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Swallowing every key limits BoxA1 to choosing from its list.
    ''' </summary>
    Private Sub BoxA1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BoxA1.KeyPress
        e.Handled = True
    End Sub

    Private Sub OpenFolder2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolder2.Click
        If FB1.ShowDialog = Windows.Forms.DialogResult.OK Then DataPath.Text = FB1.SelectedPath
    End Sub

    ''' <summary>
    ''' The three bars update only their labels; Button1 stores the values.
    ''' </summary>
    Private Sub Alpha1Bar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Alpha1Bar.Scroll
        Alpha1Lbl.Text = Alpha1Bar.Value & "%"
    End Sub

    Private Sub Alpha2Bar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Alpha2Bar.Scroll
        Alpha2Lbl.Text = Alpha2Bar.Value & "%"
    End Sub

    Private Sub Alpha3Bar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Alpha3Bar.Scroll
        Alpha3Lbl.Text = Alpha3Bar.Value & "%"
    End Sub

    ''' <summary>
    ''' Writes the three bars back to the zone's LightPar row, found the same way as in
    ''' MainTree_AfterSelect.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Len(MainTree.SelectedNode.Tag) = 0 Then Exit Sub
        Dim LightDataINdex As Integer
        Dim ParDataIDEX As Integer
        LightDataINdex = Integer.Parse(MainTree.SelectedNode.Tag)
        ParDataIDEX = Integer.Parse(LightData(LightDataINdex, 6)) - GlobalAdd
        ' Writes the percentages back as fractions, so a bar at 75 stores 0.75 in the zone's
        ' LightParams row in LightPar.
        LightPar(ParDataIDEX, 2) = Alpha1Bar.Value / 100
        LightPar(ParDataIDEX, 3) = Alpha2Bar.Value / 100
        LightPar(ParDataIDEX, 4) = Alpha3Bar.Value / 100
        TotalChanges = TotalChanges + 1
        Stats(LangClass1.GetLangValue("SaveDone"))

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The text is converted to Integer in the call; "0" keeps slot 0 of every band and deletes
        ' the rest.
        CheckIfDelete(TextBox1.Text)
    End Sub

    ''' <summary>
    ''' Silently deletes every entry whose slot index is not Exclude. The last entry of a group is
    ''' kept, because DeleteLast is False. Slots are walked from the last down, so a delete never
    ''' moves a slot still to be compared.
    ''' </summary>
    Public Sub CheckIfDelete(ByVal Exclude As Integer)
        Dim MyRay() As String
        Dim MyTag As String
        For Count As Integer = 0 To LightIntTree.Nodes.Count - 1
            Dim Pairs As TreeNodeCollection = LightIntTree.Nodes(Count).Nodes
            For Slot As Integer = Pairs.Count - 1 To 0 Step -1
                Dim newnode As TreeNode = Pairs(Slot)
                If Not newnode Is Nothing Then
                    MyTag = newnode.Tag
                    If InStr(MyTag, "#") Then
                        MyRay = Split(MyTag, "#")
                        ' The slot field is compared with Exclude as strings, so slot "3" matches
                        ' Exclude 3; lowercasing leaves digits unchanged.
                        If StrComp(LCase(MyRay(1)), LCase(Exclude.ToString)) = 0 Then
                            Continue For
                        Else
                            DeleteItSub(newnode.Tag, False, False)
                        End If

                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Deletes each pair whose node text does not contain Exclude, ignoring case. An empty Exclude
    ''' matches any non-empty text, so nothing is deleted. With CheckBox1 ticked, the last entries
    ''' go too, without a prompt.
    ''' </summary>
    Public Sub CheckIfDelete2(ByVal Exclude As String)
        Dim MyRay() As String
        Dim MyTag As String
        For Count As Integer = 0 To LightIntTree.Nodes.Count - 1
RestartScan:
            For Each newnode As TreeNode In LightIntTree.Nodes(Count).Nodes 'for each node in all of our nodes
                If Not newnode Is Nothing Then
                    MyTag = newnode.Text
                    If InStr(LCase(MyTag), LCase(Exclude)) Then
                        Continue For
                    Else
                        ' The node is selected before deletion.
                        LightIntTree.SelectedNode = newnode
                        If DeleteItSub(newnode.Tag, False, CheckBox1.Checked) = False Then
                            ' An ordinary delete rebuilds LightIntTree, so the scan of this group
                            ' restarts from its first node; a True result, the last-entry branch,
                            ' moves on to the next node.
                            GoTo RestartScan
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Selecting each child fires MainTree_AfterSelect, which reloads LightIntTree with that
    ''' child's pairs before CheckIfDelete runs on them.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MainTree.SelectedNode.Nodes.Count <= 0 Then Exit Sub
        Dim ChildNodes As TreeNodeCollection = MainTree.SelectedNode.Nodes
        For I As Integer = 0 To ChildNodes.Count - 1
            MainTree.SelectedNode = ChildNodes.Item(I)
            CheckIfDelete(TextBox1.Text)
        Next

    End Sub

    ''' <summary>
    ''' Same walk over the children as Button3, but filtering by node text through CheckIfDelete2.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If MainTree.SelectedNode.Nodes.Count <= 0 Then Exit Sub
        Dim ChildNodes As TreeNodeCollection = MainTree.SelectedNode.Nodes
        For I As Integer = 0 To ChildNodes.Count - 1
            MainTree.SelectedNode = ChildNodes.Item(I)
            CheckIfDelete2(TextBox2.Text)
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Applies the text filter to the zone already shown in LightIntTree only.
        CheckIfDelete2(TextBox2.Text)
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub AText1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AText1.TextChanged

    End Sub
End Class
