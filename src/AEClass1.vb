''' <summary>
''' Holds the attachment editor's shared state: the loaded model, one check box per attachment slot
''' and the slot labels. LoadMyAttachmentM2 must run before LoadUpM2, which enables a box for each
''' lookup entry and marks it with Tag "1" when the entry is filled or "0" when it is -1. The form
''' edits those tags, and CheckForDisabled then writes -1 into each lookup entry whose box is tagged
''' off.
''' </summary>
Module AEClass1

    Public AttachM2 As M2Class

    Public MyCheckBoxs(35) As CheckBox

    Public AttachTranslate() As String

#Region "Attachment Editor"

    Sub LoadMyAttachmentM2(ByVal tFile As String)
        AttachM2 = New M2Class

        AttachM2.FileLoc = tFile

        AttachM2.PopulateM2Data(True, True, False)

    End Sub

    Sub TranslateAttach()
        ' The 36 labels line up by index with MyCheckBoxs, so box i is captioned with entry i, and
        ' "-" marks a slot with no label.
        AttachTranslate = Split("Left wrist / Mountpoint,Right palm,Left palm,Right elbow,Left elbow,Right shoulder,Left shoulder,Right knee,Left knee,-,-,Helmet,Back,-,-,Bust,Bust,Face,Above character,Ground,Top of head,Left palm,Right palm,-,-,-,Right back sheath,Left back sheath,Middle back sheath,Belly,Left back,Right back,Left hip sheath,Right hip sheath,Bust,Right palm", ",")
    End Sub

    Sub DisableAll()
        For i = 0 To 35
            MyCheckBoxs(i).Enabled = False
        Next
    End Sub

    Sub LoadUpM2()
        Dim LastLookup As Integer

        LastLookup = AttachM2.M2File.Header.nAttachLookup.Value - 1

        DisableAll()

        ' Boxes past nAttachLookup stay disabled from DisableAll, and the count must not exceed
        ' the 36 boxes.
        For i = 0 To LastLookup
            MyCheckBoxs(i).Enabled = True
            If AttachM2.M2File.AttachmentLookup(i).Value <> -1 Then
                'Attachement exsits
                MyCheckBoxs(i).Checked = True
                MyCheckBoxs(i).Tag = "1"
            Else
                'Attachment Does not exsist
                MyCheckBoxs(i).Checked = False
                MyCheckBoxs(i).Tag = "0"
            End If
        Next

    End Sub

    Sub CheckForDisabled()
        Dim LastLookup As Integer

        LastLookup = AttachM2.M2File.Header.nAttachLookup.Value - 1

        For i = 0 To LastLookup
            ' InStr returns 1 for a Tag of "0" and 0 for "1", so only boxes tagged off reach this
            ' line.
            If InStr(MyCheckBoxs(i).Tag, "0") <> 0 Then
                'Attachment is switched off
                AttachM2.M2File.AttachmentLookup(i).Value = -1

            End If
        Next

    End Sub

#End Region


End Module
