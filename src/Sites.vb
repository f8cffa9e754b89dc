' Maintains a list of named web sites in a two-column ListView, loaded from and saved back to the
' XML file at DBTier.xmlPath. LoadList fills the list on form load, and the add, update, remove
' and drag-reorder handlers change only the ListView. Nothing reaches disk until OK calls saveXML,
' which rewrites the whole file from the current rows. The shared counter cntSites tracks the row
' count for the window title, and every user-visible string is chosen by DBTier.cfontSimpFlag (1
' picks simplified characters, otherwise traditional).
Imports System.Xml

Public Class Sites

    Private lvwColumnSorter As ListViewColumnSorter
    ''' <summary>
    ''' Index of the row last clicked, written by lvwWebSites_Click; it is Shared, so it is common
    ''' to every instance of the form.
    ''' </summary>
    Private Shared selIdx As Integer
    ''' <summary>
    ''' Number of rows shown in the title; each handler that adds or removes rows adjusts it by hand
    ''' instead of reading Items.Count.
    ''' </summary>
    Private Shared cntSites As Integer
    ''' <summary>
    ''' Runs on every close, whether or not the list was saved.
    ''' </summary>
    Private Sub Sites_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '-- To ADD TOOL BUTTONS
        Browser.AddToolStripButtons()

    End Sub

    Private Sub Sites_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        LoadList()

    End Sub
    ''' <summary>
    ''' Reads the file as a flat stream of nodes, remembering the last element name so that each
    ''' text node can be matched to its field. A record is built across several reads: Name text
    ''' sets the row label, and URL text adds the second column and commits the row. So Name must
    ''' precede URL within a record, and a URL with no Name before it yields a row with an empty
    ''' label.
    ''' </summary>
    Private Sub LoadList()

        ' The count restarts here, so after a reload the title matches the rows read rather than
        ' any earlier additions.
        cntSites = 0
        '   ListView
        lvwWebSites.Items.Clear()

        Dim xr As New XmlTextReader(DBTier.xmlPath)
        Try
            xr.MoveToContent()

            Dim fieldName As String = ""
            Dim newRec As Boolean = True
            Dim lvi As ListViewItem = Nothing

            ' Columns are added, not replaced, so calling this twice on one form would duplicate
            ' them.
            If DBTier.cfontSimpFlag = 1 Then
                lvwWebSites.Columns.Add("网 站 名 称", 160, HorizontalAlignment.Center)
                lvwWebSites.Columns.Add("网 址", 280, HorizontalAlignment.Center)
            Else
                lvwWebSites.Columns.Add("網 站 名 稱", 160, HorizontalAlignment.Center)
                lvwWebSites.Columns.Add("網 址", 280, HorizontalAlignment.Center)
            End If

            Do While xr.Read
                If newRec Then
                    lvi = New ListViewItem
                    newRec = False
                End If

                Select Case xr.NodeType
                    Case XmlNodeType.Element
                        fieldName = xr.Name

                    Case XmlNodeType.Text
                        If fieldName = "Name" Then
                            ' Counted at Name time, so a Name with no following URL raises the
                            ' title count without adding a row.
                            cntSites += 1
                            lvi.Text = xr.Value
                        End If

                        If fieldName = "URL" Then
                            lvwWebSites.AllowDrop = True
                            lvi.SubItems.Add(xr.Value)
                            lvwWebSites.Items.Add(lvi)
                            ' The next Read starts a fresh ListViewItem, so the committed item is
                            ' not overwritten.
                            newRec = True
                        End If
                End Select
            Loop

            If DBTier.cfontSimpFlag = 1 Then
                Me.Text = "网 站 管 理 （共 " & cntSites & " 个）"
            Else
                Me.Text = "網 站 管 理 （共 " & cntSites & " 個）"
            End If
        Finally
            xr.Close()
        End Try

    End Sub

    Private Sub btnAddSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSite.Click
        ' Both fields must be non-empty; the new row is not checked against existing names or
        ' URLs, so duplicates are allowed.
        If txtWebSite.Text = "" Or txtURL.Text = "" Then
            If DBTier.cfontSimpFlag = 1 Then
                MsgBox("请 输 入 空 格！", MsgBoxStyle.OkOnly, "加 入 网 站")
            Else
                MsgBox("請 輸 入 空 格！", MsgBoxStyle.OkOnly, "加 入 網 站")
            End If
            Exit Sub
        End If

        Dim lvi As New ListViewItem
        lvi.Text = txtWebSite.Text
        lvi.SubItems.Add(txtURL.Text)
        lvwWebSites.Items.Add(lvi)
        txtWebSite.Text = ""
        txtURL.Text = ""
        cntSites += 1
        If DBTier.cfontSimpFlag = 1 Then
            Me.Text = "网 站 管 理 （共 " & cntSites & " 个）"
        Else
            Me.Text = "網 站 管 理 （共 " & cntSites & " 個）"
        End If

    End Sub

    Private Sub btnRemoveSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSite.Click

        ' SelectedIndices is copied into a plain array first because every RemoveAt below changes
        ' the list the collection describes.
        Dim sel As ListView.SelectedIndexCollection = lvwWebSites.SelectedIndices
        Dim selItem(0) As Integer
        selItem(0) = 0

        Dim J As Integer
        Dim cntSel As Integer = sel.Count
        For J = 0 To cntSel - 1
            ' The array stays one slot larger than the number of indices, and the spare trailing
            ' slot is never read.
            ReDim Preserve selItem(J + 1)
            selItem(J) = CInt(sel.Item(J).ToString)
        Next

        Dim Deleted As Integer = 0, i As Integer
        ' VB evaluates the For bound once, while Deleted is still 0, so this runs cntSel times. It
        ' relies on the indices ascending: each earlier removal shifts later rows up by one. With
        ' rows 2 and 5 selected, it removes 2, then 5 - 1 = 4, which is the old row 5.
        For i = 0 To cntSel - Deleted - 1
            lvwWebSites.Items.RemoveAt(selItem(i) - Deleted)
            Deleted += 1
        Next

        cntSites = cntSites - cntSel
        If DBTier.cfontSimpFlag = 1 Then
            Me.Text = "网 站 管 理 （共 " & cntSites & " 个）"
        Else
            Me.Text = "網 站 管 理 （共 " & cntSites & " 個）"
        End If
    End Sub

    Private Sub lvwWebSites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwWebSites.Click
        Dim wbSite As String
        Dim webURL As String

        ' A ctrl-click can leave no row selected; the fields then keep their text.
        If lvwWebSites.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected row feeds the edit fields, even when several rows are selected.
        selIdx = lvwWebSites.SelectedItems(0).Index

        wbSite = lvwWebSites.SelectedItems(0).Text
        webURL = lvwWebSites.SelectedItems(0).SubItems(1).Text

        txtWebSite.Text = wbSite
        txtURL.Text = webURL
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If txtWebSite.Text = "" Or txtURL.Text = "" Then
            If DBTier.cfontSimpFlag = 1 Then
                MsgBox("请 输 入 空 格！", MsgBoxStyle.OkOnly, "加 入 网 站")
            Else
                MsgBox("請 輸 入 空 格！", MsgBoxStyle.OkOnly, "加 入 網 站")
            End If
            Exit Sub
        End If

        ' The first selected row is edited in place, and the new text is kept only once OK saves
        ' it.
        If lvwWebSites.SelectedItems.Count = 0 Then Exit Sub

        lvwWebSites.SelectedItems(0).Text = txtWebSite.Text
        lvwWebSites.SelectedItems(0).SubItems(1).Text = txtURL.Text
    End Sub

    Private Sub lvwWebSites_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwWebSites.ColumnClick

        ' Clicking the column already sorted flips its direction; clicking any other column sorts
        ' it ascending.
        If e.Column = lvwColumnSorter.SortColumn Then
            ' Reverse the current sort direction for this column.
            If (lvwColumnSorter.Order = SortOrder.Ascending) Then
                lvwColumnSorter.Order = SortOrder.Descending
            Else
                lvwColumnSorter.Order = SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        lvwWebSites.Sort()
    End Sub

    ''' <summary>
    ''' Moves the selected rows to the row under the drop point by inserting a clone and then
    ''' deleting the original. This order keeps the selected items' own indices valid while each one
    ''' is processed.
    ''' </summary>
    Private Sub lvwWebSites_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwWebSites.DragDrop
        'To get the item on which the mouse is positioned
        ' Check to make sure something is selected.
        If lvwWebSites.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim MouseCoords As Point = lvwWebSites.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim DropTarget As ListViewItem = lvwWebSites.GetItemAt(MouseCoords.X, MouseCoords.Y)
        If (DropTarget Is Nothing) Then Exit Sub
        Dim Target As Integer = DropTarget.Index

        ' Build array of selected items.
        Dim selection(lvwWebSites.SelectedItems.Count) As ListViewItem
        Dim i As Integer
        For i = 0 To lvwWebSites.SelectedItems.Count - 1
            selection(i) = lvwWebSites.SelectedItems(i)
        Next

        ' Reorder list.
        Dim curItem As ListViewItem
        Dim target2 As Integer
        Dim newItem As ListViewItem
        For i = 0 To lvwWebSites.SelectedItems.Count - 1
            curItem = selection(i)
            target2 = Target
            ' Dropping onto one of the moving rows ends the whole move, leaving rows already moved
            ' in their new places.
            If (target2 = curItem.Index) Then Exit Sub
            ' A row above the target is inserted one past it, because removing the original then
            ' shifts it back. Row 1 dropped on row 3 is cloned to 4, and removing row 1 leaves the
            ' clone at 3. A row below the target goes to Target + i, so successive rows keep their
            ' relative order after the first.
            If curItem.Index < target2 Then
                target2 += 1
            Else
                target2 = Target + i
            End If
            newItem = CType(curItem.Clone(), ListViewItem)
            lvwWebSites.Items.Insert(target2, newItem)
            lvwWebSites.Items.Remove(curItem)
        Next
    End Sub

    Private Sub lvwWebSites_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwWebSites.DragEnter
        Dim i As Integer
        Dim dataformats As Integer
        ' Move is offered only when the data is the ListView's own selected-item collection, which
        ' is what ItemDrag passes; otherwise the effect stays at its default and no drop is
        ' allowed.
        dataformats = e.Data.GetFormats.Length - 1
        For i = 0 To dataformats
            If e.Data.GetFormats()(i).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next
    End Sub

    Private Sub lvwWebSites_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwWebSites.DragOver
        ' Both Static locals outlive a single call. InDragOver drops any call that arrives while
        ' one is already running, and lastRobustIndex carries the hover row from one DragOver
        ' event to the next, and into later drags.
        Static InDragOver As Boolean
        Static lastRobustIndex As Integer
        Dim top As Integer

        Try
            If InDragOver Then
                Exit Sub
            End If
            InDragOver = True

            'get location of ListView
            top = lvwWebSites.Top

            'convert screen coordinates to client coordinates
            Dim MouseCoords As Point = Me.PointToClient(New System.Drawing.Point(e.X, e.Y))
            ' MouseCoords is form-relative, so subtracting the list's Left and Top gives list-relative
            ' X and Y.
            Dim myLI As ListViewItem = lvwWebSites.GetItemAt(MouseCoords.X - lvwWebSites.Left, MouseCoords.Y - top)

            If (myLI Is Nothing) Then
                InDragOver = False
                Exit Sub
            End If

            'this code prevents the list from scrolling too quickly, or being impossible to scroll
            'When you are dragging to a spot below the current display, this code scrolls the display down by one item.  
            'When you are dragging to a spot above the current display, the code scrolls the display up by one item.
            If lastRobustIndex = 0 Then
                lastRobustIndex = myLI.Index
            ElseIf myLI.Index < lastRobustIndex Then
                Try
                    'guard against EnsureVisible throwing
                    lvwWebSites.EnsureVisible(lastRobustIndex - 1)

                    lastRobustIndex = myLI.Index
                Catch
                End Try
            ElseIf myLI.Index > lastRobustIndex Then
                Try
                    'guard against EnsureVisible throwing
                    lvwWebSites.EnsureVisible(lastRobustIndex + 1)

                    lastRobustIndex = myLI.Index
                Catch
                End Try
            Else
                lastRobustIndex = myLI.Index
                myLI.EnsureVisible()
            End If
            ' Reached after any hover over a row, so a drop is offered wherever an item lies under
            ' the pointer.
            e.Effect = DragDropEffects.Move

            InDragOver = False
        Catch ex As Exception
            ' Any failure refuses the drop and clears the flag, so later DragOver events are not
            ' locked out.
            e.Effect = DragDropEffects.None
            InDragOver = False
        End Try
    End Sub

    Private Sub lvwWebSites_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvwWebSites.ItemDrag
        lvwWebSites.DoDragDrop(lvwWebSites.SelectedItems(), DragDropEffects.Move)
    End Sub

    Private Sub saveXML()
        ' Opening the writer overwrites the whole file; rows removed from the list are lost from
        ' disk at this point.
        Dim strXMLFile As New XmlTextWriter(DBTier.xmlPath, System.Text.Encoding.UTF8)

        With strXMLFile
            .Formatting = Formatting.Indented
            .WriteStartDocument()

            ' Root
            .WriteStartElement("WebSites")

            Dim oLvItem As New ListViewItem
            ' The element names written here, WebSites, WebSite, Name and URL, must match the
            ' names LoadList matches, or a saved file would reload with missing rows.
            For Each oLvItem In lvwWebSites.Items
                ' WebSite
                .WriteStartElement("WebSite")

                .WriteElementString("Name", oLvItem.Text)
                .WriteElementString("URL", oLvItem.SubItems(1).Text)

                .WriteEndElement()

            Next

            .WriteEndElement()

            .WriteEndDocument()
            .Flush()
            .Close()
        End With

        If DBTier.cfontSimpFlag = 1 Then
            MsgBox("已 储 存 网 站！", MsgBoxStyle.OkOnly, "网 站 储 存")
        Else
            MsgBox("已 儲 存 網 站！", MsgBoxStyle.OkOnly, "網 站 儲 存")
        End If

    End Sub


    ''' <summary>
    ''' OK only saves; it does not close the form or reload the list.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        saveXML()

    End Sub
End Class
