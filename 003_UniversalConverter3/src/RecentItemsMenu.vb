Imports DevExpress.XtraEditors
Imports System.IO

''' <summary>
''' Maintains the recent items menu and keeps the recent history in a file,
''' so that the list survives between sessions.
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class RecentItemsMenu

    ''' <summary>
    ''' Maximum number of items that should be kept in the recent history.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_maxHistoryCount As Integer = 6

    ''' <summary>
    ''' Event handler which is called when any of the recent items is clicked.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_recentItemClickedEventHandle As EventHandler

    ''' <summary>
    ''' The parent menu item which holds the recent items.
    ''' </summary>
    ''' <remarks>Used for dynamically populating the recent item list</remarks>
    Private m_parentMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Handler of the clear history menu item.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_clearHistoryItemClickedEventHandler As EventHandler = AddressOf ClearHistory
    Private m_filteredQueue As Queue(Of String) = New Queue(Of String)

    ''' <summary>
    ''' Master list of recent items
    ''' </summary>
    ''' <remarks></remarks>
    Private m_masterRecentListQueue As Queue(Of String) = New Queue(Of String)

    ''' <summary>
    ''' Holds the folder in which the history file is stored.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_saveTempfilteredListData As String = String.Empty

    ''' <summary>
    ''' Creates the recent items menu with the given maximum number of items.
    ''' </summary>
    ''' <param name="cacheItemCount">The maximum number of items.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal cacheItemCount As Integer)
        ' The count replaces the field default of 6 and caps both the menu built by RebuildMenu
        ' and the queue trimmed by AddAndSave.
        SetMaxItems(cacheItemCount)
    End Sub

    ''' <summary>
    ''' Returns the maximum number of items that should be stored in the recent history.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetMaxItems() As Integer
        Return m_maxHistoryCount
    End Function

    ''' <summary>
    ''' Sets the maximum number of items that should be stored in the recent history.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetMaxItems(ByVal value As Integer)
        ' No range check is made. With 0 or less, AddAndSave empties the queue and the file. With
        ' 0, RebuildMenu lists no items; with a negative value its counter never matches, so every
        ' stored item is listed.
        m_maxHistoryCount = value
    End Sub

    ''' <summary>
    ''' Returns the handler which is called when a recent item is clicked.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetItemHandler() As EventHandler
        Return m_recentItemClickedEventHandle
    End Function

    ''' <summary>
    ''' Sets the handler which is called when a recent item is clicked.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetItemHandler(ByVal value As EventHandler)
        m_recentItemClickedEventHandle = value
    End Sub

    ''' <summary>
    ''' Returns the recent history ToolStripMenuItem.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetRecentMenu() As System.Windows.Forms.ToolStripMenuItem
        Return m_parentMenuItem
    End Function

    ''' <summary>
    ''' Sets the recent history ToolStripMenuItem.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetRecentMenu(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        m_parentMenuItem = value
    End Sub

    ''' <summary>
    ''' Returns the folder of the history file.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetStoragePath() As String
        Return m_saveTempfilteredListData
    End Function

    ''' <summary>
    ''' Sets the folder of the history file.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetStoragePath(ByVal value As String)
        m_saveTempfilteredListData = value
    End Sub

    ''' <summary>
    ''' Reloads the history file and repopulates the menu items with the stored
    ''' items, limited to the maximum number of items.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RebuildMenu()
        'reload everything from the history file first
        LoadItems()
        If m_masterRecentListQueue.Count <> 0 Then
            'clear the drop down menu items first
            GetRecentMenu().DropDownItems.Clear()
            ' Counts the items added so that at most GetMaxItems entries are shown, newest first.
            ' With ten stored lines and a maximum of 6, the last six lines of the file appear in
            ' reverse order.
            Dim count As Integer = 0
            'start adding items backwards - from the newest to the oldest
            For Each item As String In m_masterRecentListQueue.Reverse()
                'exit after the number of items in the cache
                If count = GetMaxItems() Then
                    Exit For
                End If
                'generate a new recent menu sub-item
                Dim recentFileMenuItem As New System.Windows.Forms.ToolStripMenuItem(String.Empty, Nothing, GetItemHandler())
                ' The label is never placed on a form; it only carries the width of 200 handed to
                ' the formatter.
                Dim a As New Label
                a.Width = 200
                'strip out extra items into a friendly name
                recentFileMenuItem.Text = LabelTextFormatter.CreateStringWithJustOneSlash(item, a, 6)
                ' Text may be shortened, so the full path is kept in Tag and shown again as the
                ' tooltip.
                recentFileMenuItem.Tag = item
                recentFileMenuItem.ToolTipText = recentFileMenuItem.Tag
                'Add it to the dropdown menu
                If (Not GetRecentMenu().DropDownItems.Contains(recentFileMenuItem)) Then
                    GetRecentMenu().DropDownItems.Add(recentFileMenuItem)

                End If
                count += 1
            Next

            '-----------Clear History Button-----------'
            Dim clearHistoryMenuItem As New System.Windows.Forms.ToolStripMenuItem(StringTable.LookupString(73414133), Nothing, m_clearHistoryItemClickedEventHandler)
            clearHistoryMenuItem.ToolTipText = StringTable.LookupString(73413891)
            'create a new separator to split the menu from the clear history button
            Dim separator As New System.Windows.Forms.ToolStripSeparator
            'add them to the dropdown menu
            GetRecentMenu().DropDownItems.Add(separator)
            GetRecentMenu().DropDownItems.Add(clearHistoryMenuItem)
            ' The separator and clear item were just added, so HasDropDownItems is true here and
            ' this branch always enables the menu.
            If GetRecentMenu().HasDropDownItems = False Then
                GetRecentMenu().Enabled = False
            Else
                GetRecentMenu().Enabled = True
            End If
        Else
            'clear all dropdown items
            GetRecentMenu().DropDownItems.Clear()
            'finally disable the drop down
            GetRecentMenu().Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adds an item to the queue, optionally repopulates the menu and saves
    ''' the history file. In silent mode the menu is not updated.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AddAndSave(ByVal fileName As String, ByVal extension As String, ByVal silentmode As Boolean)
        ' Silent mode leaves the menu untouched but still reloads, trims and rewrites the history
        ' file.
        If silentmode = False Then
            GetRecentMenu().DropDownItems.Clear()
        End If
        'reload the stored items first
        LoadItems()
        ' VB compares Nothing as equal to an empty string, so a null name is skipped too. The
        ' queue is still trimmed and the file rewritten.
        If Not fileName = String.Empty Then
            'make sure no duplicates are allowed in the queue
            If Not m_masterRecentListQueue.Contains(fileName) Then
                ' A path already present keeps its old position; it is not moved to the newest
                ' end.
                m_masterRecentListQueue.Enqueue(fileName)

            End If
        End If

        'dequeue the oldest items while the count of items is greater than the capacity
        Do While m_masterRecentListQueue.Count > m_maxHistoryCount
            ' The front of the queue is the first line read from the file, which is the oldest.
            ' For example, seven items with a maximum of 6 drop that first line.
            m_masterRecentListQueue.Dequeue()
        Loop
        'now loop through the entire item list adding a drop down menu item for each item
        For Each s As String In m_masterRecentListQueue
            'create a submenu for each item in the queue
            If GetItemHandler() IsNot Nothing AndAlso Not silentmode Then
                ' Items added here show the full path, oldest first, and have no Tag. Without an
                ' item handler no items are added, but the separator and clear item still are.
                Dim ts As New System.Windows.Forms.ToolStripMenuItem(s, Nothing, GetItemHandler())
                'make sure that it doesnt already exist before adding it
                If Not GetRecentMenu().DropDownItems.Contains(ts) Then

                    GetRecentMenu().DropDownItems.Add(ts)
                End If
            End If
        Next
        '-----------Clear History Button-----------'
        If silentmode = False Then
            Dim clearHistoryMenuItem As New System.Windows.Forms.ToolStripMenuItem(StringTable.LookupString(73414133), Nothing, m_clearHistoryItemClickedEventHandler)
            clearHistoryMenuItem.ToolTipText = StringTable.LookupString(73413891)
            'create a new separator to split the menu from the clear history button
            Dim separator As New System.Windows.Forms.ToolStripSeparator
            'add them to the dropdown menu
            GetRecentMenu().DropDownItems.Add(separator)
            GetRecentMenu().DropDownItems.Add(clearHistoryMenuItem)
            GetRecentMenu().Enabled = True
        End If
        'now save this information to a file
        Using writer As New StreamWriter(GetStoragePath() + StringTable.LookupString(73413926))
            'Step Iterate over each item stored in the cache
            For Each element As String In m_masterRecentListQueue
                ' An entry equal to extension is left out of the file but stays in the queue until
                ' the next LoadItems.
                If Not element = extension Then
                    'Step Write this item in the cache to the permanent file store
                    writer.WriteLine(element)
                End If
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Reads from the history file and then re-enqueues
    ''' the stored filepaths back in order without rearranging them.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub LoadItems()
        ' The queue is cleared first, so a missing or unreadable file yields an empty history
        ' rather than the previous one.
        m_masterRecentListQueue.Clear()
        Try
            ' Folder and file name are joined by plain concatenation; no separator is inserted
            ' between them.
            Dim fi As New IO.FileInfo(GetStoragePath() + StringTable.LookupString(73413926))
            If fi.Exists Then ' Import file if it exists
                'Step Read the physical file location
                Using reader As New StreamReader(GetStoragePath() + StringTable.LookupString(73413926))
                    Dim dataImport As String = String.Empty
                    'Step the output of ReadLine is given to dataImport
                    '     If the item is not nothing then it continues to iterate in a loop
                    Do While Assign(dataImport, reader.ReadLine) IsNot Nothing
                        ' Lines keep file order, so the last line counts as newest. Empty lines
                        ' are enqueued as items too.
                        m_masterRecentListQueue.Enqueue(dataImport)
                    Loop

                End Using
            End If
        Catch ex As IO.IOException
            ' Errors are shown, not rethrown. Lines read before the failure stay in the queue.
            XtraMessageBox.Show(StringTable.LookupString(73413936), StringTable.LookupString(73580205), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex As Exception
            XtraMessageBox.Show(StringTable.LookupString(73413979), StringTable.LookupString(73580205), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the read loop assign and test ReadLine in one expression, since VB has no assignment
    ''' expression. It returns Source, so the Nothing returned at end of stream ends the loop.
    ''' </summary>
    Private Shared Function Assign(Of T)(ByRef Dest As T, ByVal Source As T) As T
        Dest = Source
        Return Source
    End Function

    ''' <summary>
    ''' Deletes the history file and the menu items and disables the menu.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearHistory()
        ' The default button is the second one, so pressing Enter does not delete the history.
        If (XtraMessageBox.Show(StringTable.LookupString(73413262), StringTable.LookupString(73580205), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes) Then
            Try
                ' The menu is cleared only after the delete succeeds. A missing file raises
                ' FileNotFoundException, which is an IOException, and leaves the menu as it was.
                My.Computer.FileSystem.DeleteFile(GetStoragePath() + StringTable.LookupString(73413926))
                GetRecentMenu().DropDownItems.Clear()
                GetRecentMenu().Enabled = False
                XtraMessageBox.Show(StringTable.LookupString(73413282), StringTable.LookupString(73580205), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As IO.IOException
                XtraMessageBox.Show(StringTable.LookupString(73413310), StringTable.LookupString(73580205), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    ' The names the other files call this list's methods by.
    Public Sub EnqueueFile(ByVal fileName As String, ByVal extension As String, ByVal silentmode As Boolean)
        AddAndSave(fileName, extension, silentmode)
    End Sub

    ''' <summary>
    ''' Leaves fileName out of the stored list: AddAndSave writes every item but the one given as
    ''' its extension.
    ''' </summary>
    Public Sub RemoveRecentFile(ByVal extension As String, ByVal fileName As String, ByVal silentmode As Boolean)
        AddAndSave(extension, fileName, silentmode)
    End Sub

    ''' <summary>
    ''' Stores the list again, trimmed to its maximum, without touching the menu.
    ''' </summary>
    Public Sub SaveQueue()
        AddAndSave(String.Empty, String.Empty, True)
    End Sub

    Public Sub SaveUserSettingsToXml()
        SaveQueue()
    End Sub

    Public Sub SetMaxCount(ByVal value As Integer)
        SetMaxItems(value)
    End Sub

    Public Sub Refresh()
        RebuildMenu()
    End Sub
End Class
