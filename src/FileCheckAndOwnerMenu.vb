Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1List
Imports System.ComponentModel
Imports EDOKALib.Common
Imports EDOKALib.Common.Information
Imports EDOKALib.BusinessFacade
Imports System.Threading
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.IO.Path
Imports EDOKALib.Common.TemplateUsage
Imports ALLGEMEIN.UI.Forms.Steuerelemente
Imports EDOKALib.Common.Validations
Imports EDOKALib.BusinessFacade.DB
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports MW6.SDK.MW6SDK
Imports UtilityLibrary
Imports System.EventArgs
Imports DevComponents.DotNetBar
Imports ALLGEMEIN.UI
Imports clsNativ
Imports EDOKALib.BusinessFacade.bo.DbTemplateBo
Imports System.Timers
Imports EDOKALib.BusinessFacade.DB.DbDokument


''' <summary>
''' Keeps the documents opened in an outside program and finishes each one once that process is no
''' longer found.
''' </summary>
Public Class NewFileCheck
    Public FilesToWatch As New Collection
    Dim ts As String
    Private ReadOnly WatchLock As New Object
    Private ReadOnly CheckLock As New Object
    ''' <summary>
    ''' Interval is Check_Doc_Timer in milliseconds. Elapsed runs off the UI thread.
    ''' </summary>
    Private WithEvents IntTimer As Timers.Timer = New Timers.Timer(Check_Doc_Timer)

    Sub New()
        ' Polling starts at once. With an empty list, Check_Doks does nothing.
        IntTimer.Enabled = True
    End Sub

    Dim Filename As String

    Function AddToCollection(ByVal Apptype As Integer, ByVal dokumentid As String, ByVal wlib As WordLib) As Long
        ' Timestamp to the millisecond. FFF drops trailing zeros, so 120 ms gives "12" and 0 ms
        ' gives nothing, and the length varies.
        ts = Now.ToString("yyyyMMddHHmmssFFF")
        ' File name is "<timestamp>_<DokumentID>.olib" in the temp folder. It is kept in a shared
        ' field that Save_Wordlibdata writes to.
        Filename = IO.Path.Combine(Applikationsdaten.Rows(AppldataRow)!pfad_temporaer_dokumente, ts + "_" + wlib.DokumentID + ".olib")
        Try
            If UseOlibFile Then
                Save_Wordlibdata(wlib, Apptype)
            End If
        Catch ex As Exception
            PerfMon.force_insert_entry(dokumentid & ": SaveWordlibdata fehlgeschlagen: " & ex.Message)
        End Try
        ' The program is found by its main window title containing the document ID. GetHandle
        ' returns "0" when nothing matched, and that converts to 0 here.
        Dim p As Long = GetHandle(dokumentid, Apptype, dokumentid)
        SyncLock WatchLock
            FilesToWatch.Add(New Wachfile(Apptype, dokumentid, p, wlib, ts, Filename))
        End SyncLock
        ' Restarts polling if the timer is off.
        If Not IntTimer.Enabled Then
            IntTimer.Enabled = True
            IntTimer.Start()
        End If
        Return p
    End Function

    Sub Save_Wordlibdata(ByVal wlib As WordLib, ByVal apptype As Integer)
        Dim ds As New DataSet
        Dim allgemein As New DataTable
        allgemein.Columns.Add("save_historystatus")
        allgemein.Columns.Add("save_historystatusbr")
        allgemein.Columns.Add("dokumentid")
        allgemein.Columns.Add("Save_DokumentFunktionen")
        allgemein.Columns.Add("CreateDoc")
        allgemein.Columns.Add("Save_Dokument")
        allgemein.Columns.Add("Dokumentidbr")
        allgemein.Columns.Add("Dokumentcoldindex_Changed")
        allgemein.Columns.Add("dokumentid_changed")
        allgemein.Columns.Add("Dokumentcoldindex_Changedbr")
        allgemein.Columns.Add("dokumentid_changedbr")
        allgemein.Columns.Add("Timestamp")
        allgemein.Columns.Add("Applicationtype")
        allgemein.Columns.Add("Dokumentfilename")
        allgemein.Columns.Add("Dokumentname")

        Dim row As DataRow = allgemein.NewRow
        row.Item(0) = wlib.save_historystatus
        row.Item(1) = wlib.save_historystatusbr
        row.Item(2) = wlib.DokumentID
        row.Item(3) = wlib.Save_DokumentFunktionen
        row.Item(4) = wlib.CreateDoc
        row.Item(5) = wlib.Save_Dokument
        row.Item(6) = wlib.Dokumentidbr
        row.Item(7) = wlib.Dokumentcoldindex_Changed
        row.Item(8) = wlib.dokumentid_changed
        row.Item(9) = wlib.Dokumentcoldindex_changedbr
        row.Item(10) = wlib.dokumentid_changedbr
        row.Item(11) = ts
        row.Item(12) = apptype
        row.Item(13) = wlib.Dokumentfilename
        row.Item(14) = wlib.DokumentName
        allgemein.Rows.Add(row)
        Try
            allgemein.TableName = "Allgemein"
            ds.Tables.Add(allgemein.Copy)
        Catch
        End Try


        Try
            ' Each table has its own Try, so a table that is Nothing or fails to copy is skipped
            ' and the rest are still saved. Copy is needed because a DataTable can belong to only
            ' one DataSet.
            ds.Tables.Add(wlib.Save_Dokument.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokument"
        Catch
        End Try

        Try
            ds.Tables.Add(wlib.Save_Notizen.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Notizen"
        Catch

        End Try
        Try
            ds.Tables.Add(wlib.Save_ColdIndex.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Coldindex"
        Catch

        End Try
        Try
            ds.Tables.Add(wlib.Save_Dokumentwerte.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentwerte"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.Save_Dokumentzuordnungen.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentzuordnungen"
        Catch

        End Try
        Try
            ds.Tables.Add(wlib.Save_Dokumentinfomeldungen.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentinfomeldung"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.Save_DokumentFunktionen.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentfunktionen"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.save_dokumentersetzen.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentersetzen"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.save_dokumentcoldindex.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentcoldindex"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.Save_Dokumentbr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentbr"
        Catch

        End Try
        Try
            ds.Tables.Add(wlib.Save_Notizenbr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Notizenbr"
        Catch

        End Try
        Try
            ds.Tables.Add(wlib.Save_ColdIndexbr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Coldindexbr"
        Catch

        End Try
        Try
            ds.Tables.Add(wlib.Save_Dokumentwertebr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentwertebr"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.Save_Dokumentzuordnungenbr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentzuordnungenvr"
        Catch

        End Try
        Try
            ds.Tables.Add(wlib.Save_Dokumentinfomeldungenbr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentinfomeldungenbr"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.Save_DokumentFunktionenbr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentfunktionenbr"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.save_dokumentersetzenbr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentersetzenbr"
        Catch

        End Try

        Try
            ds.Tables.Add(wlib.save_dokumentcoldindexbr.Copy)
            ds.Tables(ds.Tables.Count - 1).TableName = "Save_Dokumentcoldindexbr"
        Catch

        End Try
        ' Runs before the new file is written, so only one .olib file per document is left. The
        ' pattern includes the underscore before the ID, so ID 12 does not match files ending
        ' "_112.olib".
        Dim flist() As String = IO.Directory.GetFiles(Applikationsdaten.Rows(AppldataRow)!pfad_temporaer_dokumente, "*_" & wlib.DokumentID & ".olib", IO.SearchOption.TopDirectoryOnly)
        If flist.Length > 0 Then
            For Each fl As String In flist
                IO.File.Delete(fl)
            Next
        End If
        ds.WriteXml(Filename)

        Dim fs As New FileStream(Filename, FileMode.Create)
        Dim sw As New StreamWriter(fs)
        sw.WriteLine("<?xml version=""1.0"" standalone=""yes""?>")
        sw.WriteLine("<NewDataset>")
        ' Each row becomes one element named after its table, with one child per column.
        For Each dtt As DataTable In ds.Tables
            For Each dtr As DataRow In dtt.Rows
                sw.WriteLine("<" & dtt.TableName & ">")
                For Each column As DataColumn In dtt.Columns
                    Dim line As String = ""
                    Try
                        If dtr(column.ColumnName) Is System.DBNull.Value Then
                            ' DBNull is written as this literal text so that a reader can tell
                            ' null from an empty string.
                            line = "<" & column.ColumnName & ">" & "System.DBNull.Value" & "</" & column.ColumnName & ">"
                        Else
                            line = "<" & column.ColumnName & ">" & System.Security.SecurityElement.Escape(dtr(column.ColumnName).ToString) & "</" & column.ColumnName & ">"

                        End If
                    Catch
                        ' If the comparison with DBNull throws, the value is written with ToString
                        ' as in the non-null branch.
                        line = "<" & column.ColumnName & ">" & dtr(column.ColumnName).ToString & "</" & column.ColumnName & ">"
                    End Try


                    sw.WriteLine(line)
                Next
                sw.WriteLine("</" & dtt.TableName & ">")
            Next
        Next
        sw.WriteLine("</NewDataset>")
        ' Closing the StreamWriter also closes the FileStream under it.
        sw.Close()

    End Sub

    ''' <summary>
    ''' Polls every watched document. At most one document is finished per tick, because the loop
    ''' exits right after a removal, so the 1-based Collection indexes never shift under it. A
    ''' missing process is retried try_count_search times, 100 ms apart, before it counts as gone.
    ''' For example, 5 tries wait about half a second.
    ''' </summary>
    Sub Check_Doks() Handles IntTimer.Elapsed
        ' A tick that starts while another one is still running returns at once.
        If Not System.Threading.Monitor.TryEnter(CheckLock) Then
            Exit Sub
        End If
        Try
        Dim dokcount As Integer
        SyncLock WatchLock
            dokcount = FilesToWatch.Count
        End SyncLock
        For i As Integer = 1 To dokcount
            Dim w As Wachfile
            SyncLock WatchLock
                w = FilesToWatch.Item(i)
            End SyncLock
            Dim p As Long = -1


            For dc As Integer = 1 To try_count_search
                Try
                    Dim proc As Process = Process.GetProcessById(w.Prozessid)
                    p = proc.Id
                Catch exc As Exception
                    p = -1
                    ' This matches the German text of the exception thrown when no process has
                    ' that ID, so only other failures are logged. With a .NET language other than
                    ' German, every miss is logged.
                    If exc.Message.IndexOf("Es wird kein Prozess mit der ID") = -1 Then
                        PerfMon.force_insert_entry(w.Dokumentid & ": Process-ID Check_Doks fehlgeschlagen (Counter:" & dc.ToString & "):" & exc.Message)
                    End If
                    GoTo Weiter
                End Try

                Exit For
Weiter:
                Thread.Sleep(100)
            Next

            ' Both a failed lookup (-1) and a process ID of 0 count as closed. So an entry added
            ' with ID 0 is finished on the next tick.
            If p < 1 Then
                ' Stopped while finishing so that System.Timers.Timer, which raises Elapsed on
                ' pool threads, does not start a second Check_Doks on the same entry. It is
                ' restarted after the Try, whether finishing succeeds, returns false or throws.
                IntTimer.Stop()
                With w.WLib
                    Try

                        ' The temp file is deleted only when Finishing returns True. Otherwise it
                        ' stays on disk, but the entry is still removed and no longer watched.
                        If .Finishing Then
                            If IO.File.Exists(w.datafilename) Then
                                IO.File.Delete(w.datafilename)
                            End If
                        Else
                            PerfMon.force_insert_entry(w.Dokumentid & ": Finishing return false " & w.Prozessid.ToString)

                        End If
                    Catch exc As Exception
                        If Force_Watch_Message Then

                            PerfMon.force_insert_entry(w.Dokumentid & ": Dokument Finishing Fehler: Prozess-ID: " & w.Prozessid.ToString & ": " & exc.Message)
                        End If

                    End Try
                    SyncLock WatchLock
                        FilesToWatch.Remove(i)
                    End SyncLock
                    IntTimer.Start()
                    Exit For
                End With
            End If

        Next
        Finally
            System.Threading.Monitor.Exit(CheckLock)
        End Try
    End Sub

    ''' <summary>
    ''' True only if a process with this ID exists and the ID is not 0.
    ''' </summary>
    Public Function doc_is_active(ByVal processid As Long) As Boolean
        doc_is_active = False
        Try
            Dim proc As Process = Process.GetProcessById(processid)

            If proc.Id = processid Then
                doc_is_active = True

                If proc.Id = 0 Then
                    Return False
                End If
            End If
        Catch exc As Exception
            Return False
        End Try
    End Function

    Function GetHandle(ByVal caption As String, ByVal Applicationtype As Integer, ByVal dokumentid As String) As String
        Try
            ' Tries try_count_search times, 500 ms apart, to give the program time to show its
            ' window. The first process whose title contains the caption wins.
            For xcount As Integer = 1 To try_count_search
                If Applicationtype = 1 Then
                    Dim tasks() As Process = Process.GetProcessesByName("winword")
                    For Each i_Process As Process In tasks
                        If TitleContains(i_Process, caption) Then
                            Return i_Process.Id.ToString
                        End If
                    Next
                End If

                If Applicationtype = 2 Then
                    Dim tasks() As Process = Process.GetProcessesByName("excel")
                    For Each i_Process As Process In tasks
                        If TitleContains(i_Process, caption) Then
                            Return i_Process.Id.ToString
                        End If
                    Next
                End If

                ' Any type other than 1 or 2 scans every running process.
                If Not Applicationtype = 1 And Not Applicationtype = 2 Then
                    Dim tasks() As Process = Process.GetProcesses
                    For Each i_Process As Process In tasks
                        If TitleContains(i_Process, caption) Then
                            Return i_Process.Id.ToString
                        End If
                    Next
                End If


                Thread.Sleep(500)
            Next
            Return 0

        Catch exc As Exception
            ' After logging, the function returns Nothing.
            PerfMon.force_insert_entry(dokumentid & ": Prozess-ID konnte nicht ermittelt werden: " & exc.Message)
        End Try

    End Function

    ' A process whose title cannot be read is treated as not matching.
    Private Function TitleContains(ByVal proc As Process, ByVal caption As String) As Boolean
        Try
            Return proc.MainWindowTitle.IndexOf(caption) > -1
        Catch
            Return False
        End Try
    End Function

End Class
''' <summary>
''' Wachfiles
''' </summary>
''' <remarks></remarks>
Public Class Wachfile

    Public Property Applicationtype As Integer
    Public Property Dokumentid As String
    Public Property Prozessid As Long
    Public Property WLib As WordLib
    Public Property TS As String
    Public Property datafilename As String

    ''' <summary>
    ''' One watched document: program type, document ID, process ID, its WordLib, timestamp and temp
    ''' file path.
    ''' </summary>
    Sub New(ByVal Apptype As Integer, ByVal dokid As String, ByVal procid As Long, ByVal wordlibrary As WordLib, ByVal timestamp As String, ByVal datafilename As String)
        Applicationtype = Apptype
        Dokumentid = dokid
        Prozessid = procid
        WLib = wordlibrary
        TS = timestamp
        Me.datafilename = datafilename
    End Sub
End Class
Public Class OwnerMenu

    '          COMMENT:  This class will automatically resize and draw your menu within your frame
    '                    It properly supports Icons also

    '12 point font is the biggest

    Private Structure LocalMenuItem
        Dim MenuItemNumber As Integer   'This is the number in the order that the Menu was added
        Dim MenuItem As MenuItem        'This is the actual Menu item
        Dim Icon As Icon                '16 x 16 icon or Nothing
        Dim IconRectangle As Rectangle  'The rectangle defining the Icon in the menu
        Dim TextLeft As Integer         'This allows for the icon space to remain open, so the text lines up
        Dim TextTopPosition As Integer  'This si where the menu top starts at 0
        Dim Font As Font                'The menu font
        Dim TextColor As Color          'The menu font back color
        Dim Height As Integer           'The height of this menu item
        Dim Width As Integer            'The width of this menu item
        Dim IsSeperator As Boolean      'Seperators draw differently

    End Structure

    Private Const NORMALITEMHEIGHT = 20         'Used to define a menu hight at normal
    Private Const SEPITEMHEIGHT = 12            'Used to define a menu sep hight
    Private Const EXTRAWIDTH = 30               'Used to define extra width
    Private Const ICONSIZE16 = 16               'Used to define a 16 x 16 icon
    <DllImport("user32.dll")> Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function
    Private LocalMenuItemY, LocalMenuItemX As Integer
    Private _MenuItems As ArrayList = New ArrayList
    Private _Font As Font = System.Windows.Forms.SystemInformation.MenuFont
    Private _TextColor As Color = System.Drawing.SystemColors.MenuText

    '  SUB-ROUTINE: New
    '  DESCRIPTION: This routine supports creating it's self with different forms based
    '               on what is needed by the user
    '   PARAMETERS: None or Color/Font

    Public Sub New()

        'Nothing needed

    End Sub

    Public Sub New(ByVal Font As Font)

        _Font = Font
        ' Item height is fixed at 20 px, so larger fonts are cut to 12 points with the same name
        ' and style, e.g. 14 pt becomes 12 pt.
        If _Font.Size > 12 Then
            _Font = New Font(_Font.Name, 12, _Font.Style)
        End If

    End Sub

    Public Sub New(ByVal TextColor As Color)
        _TextColor = TextColor
    End Sub

    Public Sub New(ByVal Font As Font, ByVal TextColor As Color)

        _TextColor = TextColor
        _Font = Font
        If _Font.Size > 12 Then
            _Font = New Font(_Font.Name, 12, _Font.Style)
        End If

    End Sub

    '  SUB-ROUTINE: Add
    '  DESCRIPTION: This routine supports checking overloads, with or without fonts/colors
    '   PARAMETERS: Color(String) Font Icon or Bitmap MenuItemNumber, Seperator Values
    '               If you pass a Bitmap, it is automatically converted to an Icon object


    Public Overloads Sub Add(ByVal MenuItem As MenuItem, ByVal Icon As Icon, ByVal MenuItemNumber As Integer, ByVal IsSeperator As Boolean)

        Add(MenuItem, Icon, MenuItemNumber, IsSeperator, _Font, _TextColor)

    End Sub

    Public Overloads Sub Add(ByVal MenuItem As MenuItem, ByVal Icon As Icon, ByVal MenuItemNumber As Integer, ByVal IsSeperator As Boolean, ByVal Font As Font)

        Add(MenuItem, Icon, MenuItemNumber, IsSeperator, Font, _TextColor)

    End Sub

    Public Overloads Sub Add(ByVal MenuItem As MenuItem, ByVal Bitmap As Bitmap, ByVal MenuItemNumber As Integer, ByVal IsSeperator As Boolean)

        'Actually adds a member to the class
        Dim iconHandle As Int16
        Dim MyIcon As Icon

        iconHandle = 1    '0 is also a valid value, but would not become a handle but rather a default icon handle
        Dim hIcon As IntPtr = Bitmap.GetHicon()
        MyIcon = CType(Icon.FromHandle(hIcon).Clone(), Icon)
        Try
            DestroyIcon(hIcon)
        Catch ex As TypeLoadException
            ' No user32 (Mono): the handle is not a native icon there.
        End Try

        Add(MenuItem, MyIcon, MenuItemNumber, IsSeperator, _Font, _TextColor)

    End Sub

    Public Overloads Sub Add(ByVal MenuItem As MenuItem, ByVal Icon As Icon, ByVal MenuItemNumber As Integer, ByVal IsSeperator As Boolean, ByVal Font As Font, ByVal TextColor As Color)

        Dim LI As New LocalMenuItem

        ' Items must be added in display order starting at 0, because each top is built from the
        ' one before. For example, item 0 (normal) gets Y 0, item 1 (separator) gets Y 12 and item
        ' 2 (normal) gets Y 32.
        If MenuItemNumber = 0 Then

            'Reset the Top and Left Marker
            LocalMenuItemX = 2
            LocalMenuItemY = 0

        Else

            'Increase the tops marker
            LocalMenuItemY += IIf(IsSeperator = True, SEPITEMHEIGHT, NORMALITEMHEIGHT)
            LocalMenuItemX = 2

        End If

        Dim RectFromMenu As Rectangle

        If IsSeperator = True Then

            RectFromMenu = New Rectangle(LocalMenuItemX, LocalMenuItemY, ICONSIZE16, ICONSIZE16)

        Else

            ' Normal items put the 16 px icon 2 px down, so it ends at 18 inside the 20 px row.
            RectFromMenu = New Rectangle(LocalMenuItemX, LocalMenuItemY + 2, ICONSIZE16, ICONSIZE16)

        End If
        'You must honor the OwnerDraw, or the code will crash!
        MenuItem.OwnerDraw = True

        'Add the information to our memory
        'Save for use in the draw event
        LI.MenuItemNumber = MenuItemNumber
        LI.Font = Font
        LI.MenuItem = MenuItem
        LI.Icon = Icon
        ' Text always starts after the 16 px icon column, so items with and without icons line up.
        LI.TextLeft = LocalMenuItemX + ICONSIZE16
        LI.TextTopPosition = LocalMenuItemY
        LI.IconRectangle = RectFromMenu
        LI.TextColor = TextColor
        LI.IsSeperator = IsSeperator

        'Define a member for drawing within our class
        _MenuItems.Add(LI)

        'Add to our code an owner drawn element so we can write what ever we want!  
        'Must handle both free ownerdraw and measureitem for proper sizing!
        AddHandler MenuItem.DrawItem, New DrawItemEventHandler(AddressOf DrawItemHandler)
        ' Each Add attaches new handlers. Adding the same MenuItem twice gives two handlers and
        ' two list entries.
        AddHandler MenuItem.MeasureItem, New MeasureItemEventHandler(AddressOf MesaureItemHandler)

    End Sub

    '  SUB-ROUTINE: DoDraw
    '  DESCRIPTION: This processes the actual Draw event
    '   PARAMETERS: Menu Info Item as a LocalMenuItem structure and the Draw Event Args from the sender
    '      RETURNS: NULLVOID

    Private Sub DoDraw(ByVal LI As LocalMenuItem, ByRef e As DrawItemEventArgs)

        'Check and see if this is a selected item
        e.DrawBackground()

        Dim TheMenuItem As MenuItem = LI.MenuItem
        Dim g As Graphics = e.Graphics
        Dim IsSep As Boolean

        'Write the text in the menu
        Dim drawSize As SizeF = e.Graphics.MeasureString(LI.MenuItem.Text, _Font)
        ' Centres the text in the 20 px row. For example, a text height of 14 gives a 3 px offset.
        Dim DrawPoint As PointF = New PointF(CSng(LI.TextLeft), LI.TextTopPosition + ((NORMALITEMHEIGHT - drawSize.Height) / 2))
        Dim DrawSizeHeight As Integer = CInt(drawSize.Height)

        If LI.Icon Is Nothing = False Then       'An Icon exists so draw it

            Using drawIcon As New Icon(LI.Icon, ICONSIZE16, ICONSIZE16)
                g.DrawIcon(drawIcon, LI.IconRectangle)
            End Using

        Else

            'Check and see if it is a seperator and no icon exists
            If LI.IsSeperator = True Then

                Using sepPen As New Pen(LI.TextColor, 1)
                    g.DrawLine(sepPen, DrawPoint.X, DrawPoint.Y + 11, DrawPoint.X + LI.Width + 30, DrawPoint.Y + 11)
                End Using
                IsSep = True

            End If

        End If

        If IsSep = False Then           'Not a seperator, so draw the text

            If LI.MenuItem.Enabled = True Then    'If it is enabled, draw color text
                ' All ampersands are removed because DrawString would show the mnemonic marker. A
                ' doubled "&&" disappears as well.
                Using textBrush As New SolidBrush(LI.TextColor)
                    g.DrawString(Replace(LI.MenuItem.Text, "&", ""), LI.Font, textBrush, DrawPoint)
                End Using
            Else                                  'Else draw the text in gray
                Using grayBrush As New SolidBrush(SystemColors.GrayText)
                    g.DrawString(Replace(LI.MenuItem.Text, "&", ""), LI.Font, grayBrush, DrawPoint)
                End Using
            End If


        End If

    End Sub

    '  SUB-ROUTINE: DoMeasure
    '  DESCRIPTION: This processes the actual measure routine
    '   PARAMETERS: Menu Info Item as a LocalMenuItem structure and the Measure Event Args from the sender
    '      RETURNS: NULLVOID

    Private Sub DoMeasure(ByVal LI As LocalMenuItem, ByRef e As MeasureItemEventArgs)

        ' Only the text before the first comma sets the width, e.g. "Open,Ctrl+O" is measured as
        ' "Open".
        Dim arg() As String = LI.MenuItem.Text.Split(",")

        'Set the menus width
        Dim drawSize As SizeF = e.Graphics.MeasureString(arg(0).Replace("&", ""), LI.Font)

        'Set the width... determined by the text and the extra width
        e.ItemWidth = CInt(drawSize.Width + EXTRAWIDTH)

        'Set the height... a seperator or a normal item
        If LI.MenuItem.Text = "-" Then
            e.ItemHeight = SEPITEMHEIGHT
        Else
            e.ItemHeight = NORMALITEMHEIGHT
        End If

        LI.Height = e.ItemHeight
        LI.Width = e.ItemWidth

        'Store the sizes back, since LI is a copy of the list entry
        For idx As Integer = 0 To _MenuItems.Count - 1
            If CType(_MenuItems(idx), LocalMenuItem).MenuItem Is LI.MenuItem Then
                _MenuItems(idx) = LI
                Exit For
            End If
        Next

    End Sub

    '  SUB-ROUTINE: DrawItemHandler
    '  DESCRIPTION: This routine passes the info for each menu item to this class
    '      RETURNS: NULLVOID
    '   PARAMETERS: The Menu Object and the Draw Event Args from the Menu control

    Public Sub DrawItemHandler(ByVal sender As Object, ByVal e As DrawItemEventArgs)

        ' Linear search by reference. The first matching entry is drawn.
        For Each LI As LocalMenuItem In _MenuItems

            If LI.MenuItem Is sender Then     'We have the menu item
                DoDraw(LI, e)
                Exit For
            End If

        Next

    End Sub

    '  SUB-ROUTINE: MeasureItemHandler
    '  DESCRIPTION: This routine passes the info for each menu item to this class
    '      RETURNS: NULLVOID
    '   PARAMETERS: The Menu Object and the MeasureItemEventArgs from the Owner Draw event

    Public Sub MesaureItemHandler(ByVal sender As Object, ByVal e As MeasureItemEventArgs)

        For Each LI As LocalMenuItem In _MenuItems

            If LI.MenuItem Is sender Then     'We have the menu item
                DoMeasure(LI, e)
                Exit For
            End If

        Next

    End Sub

End Class
