' Setup wizard step where the user sets the install folder and program group and reviews or
' changes which sections get installed. Load fills captions from the language tables, restores or
' defaults the two paths, and builds two list views that share icon lists. The change buttons swap
' panels and hide the navigation buttons until the matching return button is pressed. Next writes
' the text boxes into the shared instLoc and shDir fields and opens S5. Back opens S3.
Imports System.Drawing.Drawing2D

Public Class S4
    ''' <summary>
    ''' 32x32 icons. Each list item gets the index imgList.Images.Count before its image is
    ''' appended, so item and image stay paired only while exactly one image is added per item.
    ''' </summary>
    Public imgList As New ImageList
    Public smImgList As New ImageList
    Public working As Boolean = True
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        S3.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' instLoc and shDir are shared state, so if the user comes back to this step, S4_Load
        ' finds them non-empty and restores them.
        instLoc = TextBox1.Text
        shDir = TextBox2.Text
        S5.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once rather than closing this form and returning to an
    ''' earlier step.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub S4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setTheme(Me, PictureBox1, Panel1, Me)

        For Each info As info In locLang
            Select Case info.name
                Case "title"
                    Me.Text = "%NAME% Setup - " & info.value
                    Label5.Text = info.value
                Case "sectMainInfo"
                    Label10.Text = info.value
                Case "sectInfo"
                    Label11.Text = info.value
                Case "instMainInfo"
                    Label3.Text = info.value
                Case "startMainInfo"
                    Label7.Text = info.value
                Case "instInfo"
                    Label2.Text = info.value
                Case "startInfo"
                    Label1.Text = info.value
                Case "changeBtn"
                    Button4.Text = info.value
                    Button5.Text = info.value
                    Button6.Text = info.value
                    Button7.Text = info.value
            End Select
        Next
        For Each info As info In commonLang
            Select Case info.name
                Case "back"
                    Button3.Text = info.value
                Case "next"
                    Button1.Text = info.value
                Case "cancel"
                    Button2.Text = info.value
            End Select
        Next

        ' If data exists from a previous install attempt, put it back
        If (instLoc <> "") Then
            TextBox1.Text = instLoc
        End If
        If (shDir <> "") Then
            TextBox2.Text = shDir
        End If

        ' Defaults from infoTable apply only while the fields are still empty, so values kept from
        ' an earlier visit take priority over them.
        For Each info As info In infoTable
            Select Case info.name
                Case "defaultDir"
                    If (instLoc = "") Then
                        instLoc = textRep(info.value)
                    End If
                Case "defaultProgGroup"
                    If (shDir = "") Then
                        shDir = textRep(info.value)
                    End If
            End Select
        Next

        ' textRep runs after all caption and path assignments, so text from both language tables
        ' and the restored paths each pass through it once.
        Me.Text = textRep(Me.Text)
        Label5.Text = textRep(Label5.Text)
        Label2.Text = textRep(Label2.Text)
        Label1.Text = textRep(Label1.Text)
        TextBox1.Text = textRep(TextBox1.Text)
        TextBox2.Text = textRep(TextBox2.Text)
        Button3.Text = textRep(Button3.Text)
        Button1.Text = textRep(Button1.Text)
        Button2.Text = textRep(Button2.Text)
        Label3.Text = textRep(Label3.Text)
        Label7.Text = textRep(Label7.Text)
        Label8.Text = textRep(Label8.Text)
        Label9.Text = textRep(Label9.Text)
        Label10.Text = textRep(Label10.Text)
        Label11.Text = textRep(Label11.Text)

        imgList.ColorDepth = ColorDepth.Depth32Bit
        imgList.ImageSize = New Size(32, 32)
        smImgList.ColorDepth = ColorDepth.Depth32Bit
        smImgList.ImageSize = New Size(16, 16)

        ListView1.SmallImageList = smImgList
        ListView1.LargeImageList = imgList
        ' ListView2 uses the 32x32 list for both views, while ListView1 uses the scaled 16x16
        ' copies in small view.
        ListView2.SmallImageList = imgList
        ListView2.LargeImageList = imgList

        For Each sect As section In sections
            If sect.selected = True Then
                ' ListView1 lists only selected sections, but it takes the same image index as
                ' ListView2 because both lists share imgList.
                ListView1.Items.Add(sect.name, imgList.Images.Count)
            End If
            ListView2.Items.Add(sect.name, imgList.Images.Count)
            ' ListView2 gets one item per section and imgList gets one image per section, so the
            ' new item's index equals the count before the image is added. For the third section
            ' the count is 2, so item 2 is styled and image 2 is added.
            With ListView2.Items.Item(imgList.Images.Count)
                .Checked = sect.selected
                If (sect.required) Then
                    .Font = New Font(.Font, FontStyle.Bold)
                    .ForeColor = Color.Gray
                End If
            End With

            ' A section with no icon makes Images.Add throw ArgumentNullException. The exe
            ' resource is then added to both lists, which keeps the two lists' counts in step with
            ' the items.
            Try
                imgList.Images.Add(sect.imageIcon)
                ' The icon is drawn into a 16x16 bitmap with bicubic interpolation, so the small
                ' list receives an already scaled image.
                Dim bm As Bitmap = New Bitmap(smImgList.ImageSize.Width, smImgList.ImageSize.Height)
                Dim g As Graphics = Graphics.FromImage(bm)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(sect.imageIcon, 0, 0, smImgList.ImageSize.Width, smImgList.ImageSize.Height)
                g.Flush()
                g.Dispose()
                smImgList.Images.Add(bm)
            Catch ex As ArgumentNullException
                imgList.Images.Add(My.Resources.exe)
                smImgList.Images.Add(My.Resources.exe)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Opens the section picker and hides navigation, so the only way out is Button6. The selection
    ''' is cleared so the description area starts blank.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Panel5.Show()
        Panel4.Hide()
        Panel3.Hide()
        Button1.Hide()
        Button2.Hide()
        Button3.Hide()
        ListView2.SelectedItems.Clear()
        partName.Text = ""
        partInfo.Text = ""
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel5.Hide()
        Panel4.Show()
        Panel3.Show()
        Button1.Show()
        Button2.Show()
        Button3.Show()
        ' ListView1 is rebuilt from scratch. New icons are appended after the ones already in
        ' imgList, so the new item indexes start at the current count.
        ListView1.Items.Clear()
        For Each lvi As ListViewItem In ListView2.Items
            ' ListView2 items were added in the same order as sections, so lvi.Index addresses the
            ' matching section. Each optional section is copied out, its selected flag is set from
            ' the checkbox, and it is put back at the same index. Required sections keep their
            ' stored flag.
            If sections.Item(lvi.Index).required = False Then
                Dim nsect As section = sections.Item(lvi.Index)
                nsect.selected = lvi.Checked
                sections.RemoveAt(lvi.Index)
                sections.Insert(lvi.Index, nsect)
            End If
            If sections.Item(lvi.Index).selected = True Then
                ListView1.Items.Add(sections.Item(lvi.Index).name, imgList.Images.Count)
                Try
                    imgList.Images.Add(sections.Item(lvi.Index).imageIcon)
                    Dim bm As Bitmap = New Bitmap(smImgList.ImageSize.Width, smImgList.ImageSize.Height)
                    Dim g As Graphics = Graphics.FromImage(bm)
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.DrawImage(sections.Item(lvi.Index).imageIcon, 0, 0, smImgList.ImageSize.Width, smImgList.ImageSize.Height)
                    g.Flush()
                    g.Dispose()
                    smImgList.Images.Add(bm)
                Catch ex As ArgumentNullException
                    imgList.Images.Add(My.Resources.exe)
                    smImgList.Images.Add(My.Resources.exe)
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the location editor. Button5 is disabled while it is open so the section panel cannot
    ''' be opened on top of it.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Panel2.Show()
        Panel3.Hide()
        Button1.Hide()
        Button2.Hide()
        Button3.Hide()
        Button5.Enabled = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Panel3.Show()
        Panel2.Hide()
        Button1.Show()
        Button2.Show()
        Button3.Show()
        Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the summary labels in step with the path boxes as the user types.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Label8.Text = sender.Text
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Label9.Text = sender.Text
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so forcing NewValue to Checked stops
    ''' required sections from being unchecked.
    ''' </summary>
    Private Sub ListView2_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView2.ItemCheck
        If sections.Item(e.Index).required = True Then
            e.NewValue = CheckState.Checked
        End If
    End Sub

    ''' <summary>
    ''' Shows the name and description of the first selected section. They are cleared when nothing
    ''' is selected, for example after Button5 clears the selection.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If ListView2.SelectedItems.Count <> 0 Then
            partName.Text = textRep(sections.Item(ListView2.SelectedItems(0).Index).name)
            partInfo.Text = textRep(sections.Item(ListView2.SelectedItems(0).Index).descr)
        Else
            partName.Text = ""
            partInfo.Text = ""
        End If
    End Sub
End Class
