''' <summary>
''' Lets the user load a model, see which attachment slots are filled, switch them on or off and
''' save. On load the form builds the labels and then the 36 boxes, because MakeBoxs captions each
''' box from AttachTranslate. IsFileLoaded keeps the box handler and Save inert until a model with
''' at least one lookup entry is loaded. Box state travels through each box's Tag and only reaches
''' the lookup table through CheckForDisabled at save time.
''' </summary>
Public Class AEFrm

    Private IsFileLoaded As Boolean

    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click
        If OpenFile(TextBox1, "m2") Then


            LoadMyAttachmentM2(TextBox1.Text)

            If AttachM2.M2File.Header.nAttachLookup.Value = 0 Then
                ThrowError("Model has no attachments!", False, NullEX)

                IsFileLoaded = False
                Exit Sub

            End If

            LoadUpM2()

            IsFileLoaded = True

        End If
    End Sub

    Private Sub MakeBoxs()

        'Init Vars
        Dim WW, HH, LeftMargin As Integer
        Dim BoxsWide As Integer
        Dim TopMargin As Integer
        Dim BoxsHight As Integer
        Dim ITH As Integer
        Dim CX, CY As Integer

        'Config Vars
        BoxsWide = 3
        BoxsHight = 12
        LeftMargin = 10
        TopMargin = 20


        'Process Vars
        WW = CInt((AttachGroup.Width - (LeftMargin * 2)) / BoxsWide)
        HH = 20
        ITH = 0

        'Making the boxes
        For CX = 0 To BoxsWide - 1
            For CY = 0 To BoxsHight - 1

                MyCheckBoxs(ITH) = New CheckBox
                ' GetObjIndex reads this name back as the box's index into the lookup table.
                MyCheckBoxs(ITH).Name = CStr(ITH)
                MyCheckBoxs(ITH).Parent = AttachGroup

                'Set Settings (Top, Left, Width, text)
                MyCheckBoxs(ITH).Top = TopMargin + (CY * HH)
                MyCheckBoxs(ITH).Left = LeftMargin + (CX * WW)
                MyCheckBoxs(ITH).Width = WW - 10

                MyCheckBoxs(ITH).Text = AttachTranslate(ITH)

                MyCheckBoxs(ITH).Show()

                MyCheckBoxs(ITH).Visible = True
                MyCheckBoxs(ITH).Enabled = False


                AddHandler MyCheckBoxs(ITH).CheckedChanged, AddressOf BoxHandle

                ITH = ITH + 1

            Next
        Next

    End Sub

    Private Sub BoxHandle(ByVal sender As Object, ByVal e As EventArgs)
        Dim BID As Integer
        Dim LKUP As Integer
        If IsFileLoaded = False Then Exit Sub

        If Not CType(sender, CheckBox).Checked Then
            CType(sender, CheckBox).Tag = "0"

        Else
            'Its checked
            BID = GetObjIndex(sender)

            If AttachM2.M2File.AttachmentLookup(BID).Value = -1 Then
                'is an empty attachment

                If AdvanceBox.Checked Then


                    If Not Integer.TryParse(InputBox("Attachment Lookup or -1 to Cancle", , , -1, -1), LKUP) Then LKUP = -1

                    ' On a cancelled or unparsable entry the box stays checked, but its Tag keeps
                    ' "0", so saving still writes -1.
                    If Not LKUP = -1 Then
                        AttachM2.M2File.AttachmentLookup(BID).Value = LKUP
                        CType(sender, CheckBox).Tag = "1"

                    End If


                Else


                    ' Unchecking here fires this handler again, which sets Tag to "0", so the slot
                    ' stays empty.
                    CType(sender, CheckBox).Checked = False
                    Exit Sub
                End If
            Else
                ' The table still holds the entry's value, so restoring Tag "1" is enough to keep
                ' it on save.
                CType(sender, CheckBox).Tag = "1"

            End If

        End If

    End Sub

    Private Function GetObjIndex(ByVal Sender As Object) As Integer
        Return CInt(CType(Sender, Control).Name)

    End Function

    Private Sub AEFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TranslateAttach()
        MakeBoxs()
    End Sub

    Private Sub SaveBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBT.Click
        If IsFileLoaded = False Then Exit Sub

        ' Must run before saving so that each box tagged off is written as -1.
        CheckForDisabled()
        AttachM2.SaveM2Data(False, False, False)
        YourDone()
    End Sub
End Class
