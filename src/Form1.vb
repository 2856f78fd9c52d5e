' Loads Windows event log exports in several tab- and comma-separated layouts into an array of
' event records, and shows them in a grid that holds only as many rows as fit on screen. Each
' loader fills lines from slot 1 upward, rebuilds index as the identity mapping and calls
' ShowFrame. index is the display order: ApplyFilters shrinks it, RemoveFilters restores it, and
' DoSorting reorders it with one of the nested comparers. The scroll bar vsb holds the display
' position of the top grid row, so grid row i shows lines(index(i + vsb.Value)), and
' vsb_ValueChanged redraws through ShowFrame. Details, copying, filtering from the context menu,
' toggling and search map the selected grid row back to a display position in the same way.
Imports System.IO
Imports System.Text


Public Class Form1

#Region "Member"
    ''' <summary>
    ''' Path of the file last chosen in the open dialog or given on the command line; the loaders
    ''' put the path they receive in the title bar and do not read this field.
    ''' </summary>
    Private sLogfile As String          'Dateiname der eingelesenen Logdatei
    ''' <summary>
    ''' Number of grid rows that fit, computed in Form1_Resize; it is also the scroll bar's
    ''' LargeChange and the step used by PageUp and PageDown.
    ''' </summary>
    Private maxgrid As Integer          'max. Anzahl der Zeilen im Grid
    ''' <summary>
    ''' Count of loaded entries. Entries live in lines slots 1 to maxlines, and slot 0 is never
    ''' shown because index only ever receives values from 1 upward.
    ''' </summary>
    Private maxlines As Integer         'max. Anzahl der Einträge im Array
    ''' <summary>
    ''' Count of entries currently in the display order, using index slots 1 to maxindex; it equals
    ''' maxlines after a load or RemoveFilters and can be smaller after ApplyFilters.
    ''' </summary>
    Private maxindex As Integer         'max. Anzahl der Zeilen im Index-Array
    ''' <summary>
    ''' Grows in steps of REDIMSTEP, so its upper bound is usually above maxlines and the spare
    ''' slots hold default records.
    ''' </summary>
    Private lines() As TEventEntry      'DatenArray
    ''' <summary>
    ''' Display order: index(p) is the lines slot shown at display position p. Sorting and filtering
    ''' rearrange only this array, never lines, so toggled slots stay tied to their entries.
    ''' </summary>
    Private index() As Integer          'IndexArray
    ''' <summary>
    ''' False while a loader runs and after a loader gives up, so ShowFrame leaves the grid
    ''' untouched until a load completes.
    ''' </summary>
    Private bIsLoaded As Boolean        'Sind schon Einträge geladen?

    ''' <summary>
    ''' bAscending and iOrder hold the sort direction and the grid column (0, 1, 3 or 4) that
    ''' DoSorting sorts by; bAscending is flipped on each header click.
    ''' </summary>
    Private bAscending As Boolean
    Private iOrder As Integer

    ''' <summary>
    ''' Reflects the dialog's On/Off choice and AddFilter; ApplyFilters itself does not read it, and
    ''' every successful load sets it back to False.
    ''' </summary>
    Public filterenabled As Boolean     'Sind die Filter an?
    ''' <summary>
    ''' Bit mask of event types to show, tested with And against TEventEntry.bType in ApplyFilters;
    ''' 31 is 1 + 2 + 4 + 8 + 16, the five nonzero values GetEventType returns.
    ''' </summary>
    Private filtertype As Integer       'Filterart
    ''' <summary>
    ''' The include, exclude and mark strings are lists separated by ';'. CreateFilterArrays splits
    ''' them into arrinclude, arrexclude and arrmark, and must run after any change so the arrays
    ''' match the strings.
    ''' </summary>
    Private filterinclude As String     'Einschlußfilter
    Private filterexclude As String     'Ausschlußfilter
    Private filtermark As String        'Markierung

    Private arrinclude As String()      'IncludeFilter
    Private arrmark As String()         'MarkierFilter 


    ''' <summary>
    ''' Slot numbers of lines the user toggled, stored as boxed Integers; ShowFrame paints these
    ''' rows orange over any mark color, and each fresh (non-append) load clears the list.
    ''' </summary>
    Private arrtoggle As ArrayList

    Private arrexclude As String()      'ExcludeFilter

    ''' <summary>
    ''' Folder of the last opened file, read from and written to the setting SUCHPFAD; when empty,
    ''' OpenDialog starts in %TEMP%.
    ''' </summary>
    Private sLastPath As String         'letzter gewählter Suchpfad

    ''' <summary>
    ''' Held in lower case, because ResumeSearch lower-cases each entry's text and compares with
    ''' Contains.
    ''' </summary>
    Private searchtext As String        'Suchtext FIND
#End Region

#Region "Types"
    ''' <summary>
    ''' One event record. As a Structure it is a value type, so the loaders assign fields straight
    ''' into lines(index); changing a copy held in a local variable would leave the array unchanged.
    ''' </summary>
    Public Structure TEventEntry
        Dim dDateTime As Date           'Datum und Zeit
        ''' <summary>
        ''' Usually one of the flag values 1, 2, 4, 8 or 16 from GetEventType, or 0 when the type
        ''' name was not recognized; LoadFile, LoadMPSCSVFile and LoadMPSOLDCSVFile instead convert
        ''' a numeric column directly.
        ''' </summary>
        Dim bType As Byte               'EventType
        Dim sCategory As String         'EventKategorie
        Dim iEventID As Integer         'EventID
        Dim sEventSource As String      'EventSource
        Dim sUser As String             'EventUser
        Dim sComputer As String         'EventComputer
        Dim sDescription As String      'kompletter Event
    End Structure
#End Region

#Region "Const"
    ''' <summary>
    ''' Title prefix; each loader appends ' - ' and the file path after a successful read.
    ''' </summary>
    Const sBASE As String = "TXT Event Log Viewer"
    ''' <summary>
    ''' Growth step for lines: ReDim lines(1000) gives slots 0 to 1000, and when the next entry
    ''' would pass the upper bound, ReDim Preserve adds 1000 more slots.
    ''' </summary>
    Const REDIMSTEP As Integer = 1000
#End Region

    ''' <summary>
    ''' Compares two display entries by date. Array.Sort hands it elements of index, so x and y are
    ''' lines slot numbers boxed as Object, and the comparison looks through them into loc.
    ''' Descending multiplies every result by -1; any other SortOrder leaves the modifier at 1.
    ''' </summary>
    Private Class sortDate
        Implements IComparer
        Private sortOrderModifier As Integer = 1
        ''' <summary>
        ''' Receives lines from DoSorting; arrays are reference types, so this refers to the same
        ''' array, not a copy.
        ''' </summary>
        Private loc As TEventEntry()

        Public Sub New(ByVal lin As TEventEntry(), ByVal sortOrder As SortOrder)

            If sortOrder = Windows.Forms.SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = Windows.Forms.SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
            loc = lin
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim tx, ty As Integer
            ' Converting the Object back to Integer unboxes a slot number taken from index, so
            ' both values lie between 1 and maxlines.
            tx = x
            ty = y
            ' Equal dates give 0, and Array.Sort is not stable, so entries with the same timestamp
            ' may come out in any order.
            Compare = loc(tx).dDateTime.CompareTo(loc(ty).dDateTime)

            Compare *= sortOrderModifier
        End Function
    End Class

    ''' <summary>
    ''' Orders by type flag value, so ascending puts unrecognized types (0) first, then errors (1),
    ''' warnings (2), information (4), audit success (8) and audit failure (16); equal types fall
    ''' back to date.
    ''' </summary>
    Private Class sortType
        Implements IComparer
        Private sortOrderModifier As Integer = 1
        Private loc As TEventEntry()

        Public Sub New(ByVal lin As TEventEntry(), ByVal sortOrder As SortOrder)

            If sortOrder = Windows.Forms.SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = Windows.Forms.SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
            loc = lin
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim tx, ty As Integer
            tx = x
            ty = y
            If loc(tx).bType < loc(ty).bType Then
                Compare = -1
            ElseIf loc(tx).bType > loc(ty).bType Then
                Compare = 1
            Else
                Compare = loc(tx).dDateTime.CompareTo(loc(ty).dDateTime)
            End If
            ' The modifier is applied after the tie-break, so descending also reverses the date
            ' order within each type. Example: two errors at 10:00 and 11:00 compare as -1
            ' ascending and +1 descending.
            Compare *= sortOrderModifier
        End Function
    End Class

    ''' <summary>
    ''' Orders by numeric event ID and then by date for equal IDs; because the ID is an Integer,
    ''' 1015 sorts after 999 and not by its text.
    ''' </summary>
    Private Class sortEventID
        Implements IComparer
        Private sortOrderModifier As Integer = 1
        Private loc As TEventEntry()

        Public Sub New(ByVal lin As TEventEntry(), ByVal sortOrder As SortOrder)

            If sortOrder = Windows.Forms.SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = Windows.Forms.SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
            loc = lin
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim tx, ty As Integer
            tx = x
            ty = y
            If loc(tx).iEventID < loc(ty).iEventID Then
                Compare = -1
            ElseIf loc(tx).iEventID > loc(ty).iEventID Then
                Compare = 1
            Else
                Compare = loc(tx).dDateTime.CompareTo(loc(ty).dDateTime)
            End If

            Compare *= sortOrderModifier
        End Function
    End Class

    ''' <summary>
    ''' Orders by source text, then by numeric ID, then by date, so entries of one source are
    ''' grouped by ID.
    ''' </summary>
    Private Class sortEventSource
        Implements IComparer
        Private sortOrderModifier As Integer = 1
        Private loc As TEventEntry()

        Public Sub New(ByVal lin As TEventEntry(), ByVal sortOrder As SortOrder)

            If sortOrder = Windows.Forms.SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = Windows.Forms.SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
            loc = lin
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim tx, ty As Integer
            tx = x
            ty = y

            ' String.Compare without options compares with the current culture and is
            ' case-sensitive, so 'service' and 'Service' are not a tie; only exactly equal sources
            ' fall through to the ID test.
            Compare = String.Compare(loc(tx).sEventSource, loc(ty).sEventSource)
            If Compare = 0 Then
                If loc(tx).iEventID < loc(ty).iEventID Then
                    Compare = -1
                ElseIf loc(tx).iEventID > loc(ty).iEventID Then
                    Compare = 1
                Else
                    Compare = loc(tx).dDateTime.CompareTo(loc(ty).dDateTime)
                End If
            End If

            Compare *= sortOrderModifier
        End Function
    End Class


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        OpenDialog(False)
    End Sub

    ''' <summary>
    ''' Stores the folder of the last opened file under SUCHPFAD so Form1_Load can start the next
    ''' session there.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings("SUCHPFAD") = sLastPath
    End Sub

    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    ''' <summary>
    ''' Sets up the filter state, the toggle list, the window position and the grid columns, and
    ''' loads a file passed on the command line before the grid columns are styled.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sLastPath = My.Settings("SUCHPFAD")

        'Filter initialisieren
        filtertype = 31
        ' '*' lets ApplyFilters show every entry that passes the type test; the empty exclude and
        ' mark strings split into a single empty term, which the exclude and mark loops skip.
        filterinclude = "*"
        filterexclude = ""
        filtermark = ""
        filterenabled = False
        ' Runs before the command-line load below, whose ShowFrame calls IsMarked and iterates
        ' arrmark.
        CreateFilterArrays()
        'Toggle initial. leeren

        arrtoggle = New ArrayList
        'Position und Größe des Forms
        Me.Height = 667
        Me.Top = 100
        ' Centers the form horizontally in the primary screen's working area; \ is integer
        ' division, so an odd difference rounds down.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) \ 2

        ' arrtoggle, created above, has to exist before the command-line load, because every fresh
        ' load calls arrtoggle.Clear().
        bIsLoaded = False
        'wenn mit Dateiname starten
        If Environment.GetCommandLineArgs.Length = 2 Then
            ' GetCommandLineArgs includes the program path at position 0, so the length test above
            ' means exactly one argument. The extension is tested on the lower-cased path, so a
            ' name ending in TXT also counts; any other ending loads nothing.
            sLogfile = Environment.GetCommandLineArgs(1)
            If sLogfile.ToLower.EndsWith("txt") Then
                LoadFile(sLogfile, False)
            ElseIf sLogfile.ToLower.EndsWith("csv") Then
                IdentifyCSV(sLogfile, False)
            End If
        End If
        Dim boldFont As Font

        With grid
            .Columns("colDateTime").Width = 125
            .Columns("colType").Width = 30
            .Columns("colCategory").Width = 70
            .Columns("colEventID").Width = 80
            .Columns("colEventSource").Width = 90
            .Columns("colUser").Width = 90
            .Columns("colComputer").Width = 90

            ' A single bold font derived from the grid font is shared by all eight header cells.
            boldFont = New Font(.Font, FontStyle.Bold)
            'Umwandeln in fett-formatierte Schrift
            For i As Integer = 0 To 7
                .Columns(i).HeaderCell.Style.Font = boldFont
            Next
            .ColumnHeadersHeight = 10
        End With

        ' Records the date column, descending (bAsc False), as the sort state that DoSorting uses
        ' the next time it runs.
        SetSortOrder(0, False)
        ' Stretches the description column across the width left over by the first seven columns.
        ResizeDescription()
    End Sub

    ''' <summary>
    ''' Chooses a loader by comparing the file's first line, read as Latin-1, with known header
    ''' lines in German and English; the chosen loader then opens the file again from the start. An
    ''' unknown header goes to LoadCSVFile, and so does an empty file, whose first read yields
    ''' Nothing and matches no case.
    ''' </summary>
    Private Sub IdentifyCSV(ByVal sFile As String, ByVal bAppend As Boolean)
        Dim reader As System.IO.StreamReader
        Dim sLine As String
        reader = New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))
        sLine = reader.ReadLine
        reader.Close()

        Select Case sLine
            Case "Ebene,Datum und Uhrzeit,Quelle,Ereignis-ID,Aufgabenkategorie", "Level,Date and Time,Source,Event ID,Task Category"
                LoadWin7CSVFile(sFile, bAppend)
            ' Both the plain and the fully quoted form of this header go to LoadPFECSVFile.
            Case "Log,DateTime,Type,EventID,Source,Category,Computer,User,Message", """Log"",""DateTime"",""Type"",""EventID"",""Source"",""Category"",""Computer"",""User"",""Message"""
                LoadPFECSVFile(sFile, bAppend)
            Case """Log"",""RecNum"",""DateTime"",""Type"",""EventID"",""Source"",""Category"",""Keywords"",""UserSID"",""Username"",""Computer"",""Description"""
                LoadPFE2CSVFile(sFile, bAppend)
            Case "Date,Time,Type/Level,Computer Name,Event Code,Source,Task Category,Username,Description"
                LoadMPS2009CSVFile(sFile, bAppend)
            Case "Typ,Datum,Uhrzeit,Quelle,Kategorie,Ereignis,Benutzer,Computer"
                LoadCSVFile2003(sFile, bAppend)
            Case Else
                LoadCSVFile(sFile, bAppend)
        End Select

    End Sub

    ''' <summary>
    ''' Maps German or English type names to the flag values used throughout: 1 error, 2 warning, 4
    ''' information, 8 audit success, 16 audit failure. Only exact names match, so text with extra
    ''' spaces yields 0. No return type is declared, so the result is an Object holding an Integer,
    ''' which the callers convert to Byte.
    ''' </summary>
    Private Function GetEventType(ByVal s As String)
        Select Case s
            Case "Fehler", "Error"
                Return 1
            Case "Warnung", "Warning"
                Return 2
            Case "Informationen", "Information"
                Return 4
            Case "Überwachung erfolgreich", "Audit Success", "Erfolgsüberw."
                Return 8
            Case "Überwachungsfehler", "Audit Failure"
                Return 16
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Reads a tab-separated dump of at least nine columns: date as month/day/year, time, numeric
    ''' type, category, ID, source and user, then computer and description. Any exception, such as a
    ''' date or number that will not convert, gives up on this layout and hands the same file and
    ''' append flag to LoadEVTTXTFile.
    ''' </summary>
    Private Sub LoadFile(ByVal sFile As String, ByVal bAppend As Boolean)
        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim output() As String
        Dim datum() As String
        ' This local counter shadows the index field, so the field is written as Me.index further
        ' down.
        Dim index As Integer
        Dim i As Integer

        ' A fresh load clears the grid, recreates maxgrid blank rows, starts a new lines array and
        ' forgets the toggled slots. Appending keeps lines and numbers the new entries after
        ' maxlines. All loaders below share this setup.
        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            ' Appending continues numbering directly after the entries already loaded.
            index = maxlines
        End If

        Try
            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                Do
                    sLine = reader.ReadLine()
                    ' A Nothing string compares equal to "" in Visual Basic, so this test also
                    ' catches end of file; Continue Do jumps to the Loop Until test, which then
                    ' ends the loop.
                    If sLine = "" Then Continue Do
                    index += 1
                    ' Grows the array before writing, so lines(index) is always in range; with
                    ' upper bound 1000, entry 1001 raises the bound to 2000.
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    output = sLine.Split(vbTab)

                    ' Fewer than nine tab fields means the file is not in this layout. The method
                    ' returns with bIsLoaded still False, so ShowFrame draws nothing, and maxlines
                    ' and maxindex keep their previous values.
                    If output.Length < 9 Then
                        reader.Close()
                        index = 0
                        MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                        Exit Sub
                    End If

                    datum = output(0).Split("/")

                    ' DateSerial takes datum(0) as month and datum(1) as day; joining the result
                    ' with the time text and assigning it to a Date converts the string back in
                    ' the current culture. Example: '3/17/2010' and '09:36:53' give 17 March 2010
                    ' 09:36:53.
                    lines(index).dDateTime = DateSerial(datum(2), datum(0), datum(1)) & " " & output(1)
                    ' The type column is numeric in this layout and is converted straight to Byte,
                    ' not through GetEventType; a value above 255 throws and sends the file to the
                    ' fallback loader.
                    lines(index).bType = output(2)
                    lines(index).sCategory = output(3)
                    lines(index).iEventID = output(4)
                    lines(index).sEventSource = output(5)
                    lines(index).sUser = output(6)
                    ' With nine fields, computer and description are fields 7 and 8; with ten,
                    ' field 7 is skipped and 8 and 9 are used. Any other count leaves both fields
                    ' unassigned for that entry.
                    If output.Length = 9 Then
                        lines(index).sComputer = output(7)
                        lines(index).sDescription = output(8)
                    ElseIf output.Length = 10 Then
                        lines(index).sComputer = output(8)
                        lines(index).sDescription = output(9)
                    End If
                Loop Until sLine Is Nothing
                reader.Close()

                ' Only a read that reaches the end of the file gets here, so maxlines, maxindex
                ' and the identity index are replaced together.
                maxlines = index
                maxindex = index
                ' vsb.Value is the display position shown in the top grid row. The user can
                ' scroll it up to Maximum - LargeChange + 1; LargeChange is maxgrid. Example: 1500
                ' entries and 30 rows give 1500 - 30 + 1 = 1471, which puts the last entry in the
                ' bottom row.
                vsb.Maximum = Maximum(1, index)

                ' Rebuilt as the identity mapping, so the data shows in file order; on append, any
                ' earlier sort order and filter are dropped as well.
                ReDim Me.index(maxindex)
                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                ' Filtering is marked off to match the unfiltered index, but the filter strings
                ' are kept and reappear the next time the dialog opens.
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using
        Catch ex As Exception
            ' Any exception leads here, including a missing or locked file, in which case the
            ' message box shown comes from LoadEVTTXTFile.
            LoadEVTTXTFile(sFile, bAppend)
        End Try

    End Sub

    ''' <summary>
    ''' Reads a comma-separated export with no header: date, time, source, type name, category, ID,
    ''' user, computer, description. Lines whose first comma is not at position 8, 9 or 10 are
    ''' treated as continuations of the previous description. Any exception hands the file to
    ''' LoadMPSCSVFile.
    ''' </summary>
    Private Sub LoadCSVFile(ByVal sFile As String, ByVal bAppend As Boolean)

        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim sRest As String
        Dim output() As String
        Dim datum() As String
        Dim index As Integer
        Dim startsep As Integer
        Dim i As Integer


        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try
            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))
                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do
                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    startsep = sLine.IndexOf(",")

                    ' IndexOf counts from 0, so for a record line the first comma sits at the
                    ' date's length: '3/7/2010' gives 8 and '12/31/2010' gives 10, while a wrapped
                    ' description line usually gives some other position or -1. The counter was
                    ' already raised above, so it is lowered again after the text is added to the
                    ' previous entry.
                    If startsep < 8 Or startsep > 10 Then
                        'Zeile dazuhängen.
                        lines(index - 1).sDescription &= "," & sLine
                        index -= 1
                    Else

                        output = sLine.Split(CChar(","))

                        If output.Length < 9 Then
                            reader.Close()
                            index = 0
                            MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                            Exit Sub
                        End If
                        ' InStr returns a position, and any nonzero value counts as True: dates
                        ' with '/' are read as month/day/year, others as day.month.year. Example:
                        ' '17.03.2010' gives DateSerial(2010, 3, 17).
                        If InStr(output(0), "/") Then
                            datum = output(0).Split("/")
                            lines(index).dDateTime = DateSerial(datum(2), datum(0), datum(1)) & " " & output(1)
                        Else
                            datum = output(0).Split(".")
                            lines(index).dDateTime = DateSerial(datum(2), datum(1), datum(0)) & " " & output(1)
                        End If

                        lines(index).sEventSource = output(2)
                        lines(index).bType = GetEventType(output(3))
                        lines(index).sCategory = output(4)
                        lines(index).iEventID = output(5)
                        lines(index).sUser = output(6)
                        lines(index).sComputer = output(7)

                        ' Splitting on every comma also cuts commas inside the description, so
                        ' fields 8 onward are joined back with commas. Example: fields 'a', ' b',
                        ' ' c' become 'a, b, c'. TrimEnd then removes the comma added after the
                        ' last field, together with any trailing commas that belonged to the text.
                        If output.Length = 9 Then
                            sRest = output(8)
                        Else
                            sRest = ""
                            For i = 8 To output.GetUpperBound(0)
                                sRest &= output(i) & ","
                            Next
                            sRest = sRest.TrimEnd(CChar(","))
                        End If

                        'Testen ob mehrzeiliger Eintrag
                        If sRest.StartsWith(Chr(34)) Then
                            ' A description that opens with a quote but does not close with one
                            ' spans several physical lines: lines are read and joined with ','
                            ' until one ends with a quote or the file ends, so line breaks in the
                            ' text become commas. Reading here also updates sLine, so if the file
                            ' ends inside a description, the outer loop stops after this entry.
                            Do Until sRest.EndsWith(Chr(34))
                                sLine = reader.ReadLine()
                                If sLine Is Nothing Then Exit Do
                                sRest &= "," & sLine
                            Loop
                            ' Trim removes every leading and trailing quote character, not only
                            ' one pair.
                            sRest = sRest.Trim(Chr(34))
                        End If

                        ' CSV escapes a quote inside a field by doubling it; this undoes the
                        ' doubling, so ""ok"" becomes "ok".
                        sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                        lines(index).sDescription = sRest
                    End If
                Loop Until sLine Is Nothing
                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)

                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using
        Catch ex As Exception
            ' On any exception the file is tried again as the layout of LoadMPSCSVFile, which has
            ' a numeric type and a different column order.
            LoadMPSCSVFile(sFile, bAppend)
        End Try

    End Sub


    ''' <summary>
    ''' Reads a comma-separated export with a header, each field possibly wrapped in quotes. It does
    ''' not check the header and does not join continuation lines by their first word, unlike
    ''' LoadPFECSVFile; errors end in a message box rather than a fallback.
    ''' </summary>
    Private Sub LoadElmeliaCSVFile(ByVal sFile As String, ByVal bAppend As Boolean)

        'PFE CSV NEW: "Log,DateTime,Type,EventID,Source,Category,Computer,User,Message"

        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim sRest As String
        Dim output() As String
        Dim index As Integer
        Dim i As Integer

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try

            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                ' The first line is read and discarded as the header.
                sLine = reader.ReadLine()
                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do
                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If


                    output = sLine.Split(CChar(","))

                    If output.Length < 9 Then
                        reader.Close()
                        index = 0
                        MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                        Exit Sub
                    End If

                    ' Quotes are trimmed from each field before converting; DateConvert picks US
                    ' or German parsing depending on whether the text contains '/'.
                    lines(index).dDateTime = DateConvert(output(1).Trim(Chr(34)))

                    lines(index).sEventSource = output(4).Trim(Chr(34))
                    lines(index).bType = GetEventType(output(2).Trim(Chr(34)))
                    lines(index).sCategory = output(5).Trim(Chr(34))
                    ' CInt throws on a non-numeric ID, which ends the load in the Catch below with
                    ' a message.
                    lines(index).iEventID = CInt(output(3).Trim(Chr(34)))
                    lines(index).sUser = output(7).Trim(Chr(34))
                    lines(index).sComputer = output(6).Trim(Chr(34))

                    If output.Length = 9 Then
                        sRest = output(8)
                    Else
                        sRest = ""
                        For i = 8 To output.GetUpperBound(0)
                            sRest &= output(i) & ","
                        Next
                        sRest = sRest.TrimEnd(CChar(","))
                    End If

                    'Testen ob mehrzeiliger Eintrag
                    If sRest.StartsWith(Chr(34)) Then
                        Do Until sRest.EndsWith(Chr(34))
                            sLine = reader.ReadLine()
                            If sLine Is Nothing Then Exit Do
                            sRest &= "," & sLine
                        Loop
                        sRest = sRest.Trim(Chr(34))
                    End If

                    sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                    lines(index).sDescription = sRest


                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)

                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using

        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the same nine-column layout as LoadElmeliaCSVFile, but only lines starting with the
    ''' quoted word Application open a record; any other nonblank line is added to the current
    ''' description after a line break. If the header is the twelve-column quoted one, it hands the
    ''' file to LoadPFE2CSVFile instead.
    ''' </summary>
    Private Sub LoadPFECSVFile(ByVal sFile As String, ByVal bAppend As Boolean)

        'PFE CSV NEW: "Log,DateTime,Type,EventID,Source,Category,Computer,User,Message"

        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim sRest As String
        Dim output() As String
        Dim index As Integer
        Dim i As Integer

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try

            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                sLine = reader.ReadLine()
                ' Reached when this loader is picked directly in the open dialog; IdentifyCSV
                ' already routes this header to LoadPFE2CSVFile.
                If sLine = """Log"",""RecNum"",""DateTime"",""Type"",""EventID"",""Source"",""Category"",""Keywords"",""UserSID"",""Username"",""Computer"",""Description""" Then
                    ' PFE CSV new Natuerlich als PFE2 String
                    reader.Close()
                    LoadPFE2CSVFile(sFile, bAppend)
                    Exit Sub
                End If

                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do
                    ' This test runs before the counter is raised, so the text joins the entry
                    ' read last; on a fresh load before the first record that is slot 0, which is
                    ' never displayed.
                    If Not sLine.StartsWith("""Application"",") Then
                        lines(index).sDescription &= vbCrLf & sLine
                        Continue Do
                    End If
                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    '"Log,DateTime,Type,EventID,Source,Category,Computer,User,Message"
                    '[0] ""application""
                    '[1] ""17.03.2010 09:36:53""
                    '[2] ""Information""
                    '[3] ""1015""
                    '[4] ""Intel(R) Driver Update Utility""
                    '[5] ""None""
                    '[7] ""not available""
                    '[8] ""bump""

                    output = sLine.Split(CChar(","))

                    If output.Length < 9 Then
                        reader.Close()
                        index = 0
                        MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                        Exit Sub
                    End If

                    lines(index).dDateTime = DateConvert(output(1).Trim(Chr(34)))
                    lines(index).sEventSource = output(4).Trim(Chr(34))
                    lines(index).bType = GetEventType(output(2).Trim(Chr(34)))
                    lines(index).sCategory = output(5).Trim(Chr(34))
                    lines(index).iEventID = CInt(output(3).Trim(Chr(34)))
                    lines(index).sUser = output(7).Trim(Chr(34))
                    lines(index).sComputer = output(6).Trim(Chr(34))

                    If output.Length = 9 Then
                        sRest = output(8)
                    Else
                        sRest = ""
                        For i = 8 To output.GetUpperBound(0)
                            sRest &= output(i) & ","
                        Next
                        sRest = sRest.TrimEnd(CChar(","))
                    End If

                    'Testen ob mehrzeiliger Eintrag
                    If sRest.StartsWith(Chr(34)) Then
                        ' A quoted description can also span lines here, so continuation lines are
                        ' picked up in two ways: by this loop while the quote is open, and by the
                        ' Application test above once it has closed.
                        Do Until sRest.EndsWith(Chr(34))
                            sLine = reader.ReadLine()
                            If sLine Is Nothing Then Exit Do
                            sRest &= "," & sLine
                        Loop
                        sRest = sRest.Trim(Chr(34))
                    End If

                    sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                    lines(index).sDescription = sRest

                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)

                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using

        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Reads the twelve-column quoted export: after skipping the header, each nonblank line is a
    ''' record, and the description is field 11 onward. RecNum, Keywords and UserSID are skipped
    ''' over, not stored, and the date goes through CPFEDateTime, which reads fixed character
    ''' positions.
    ''' </summary>
    Private Sub LoadPFE2CSVFile(ByVal sFile As String, ByVal bAppend As Boolean)

        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim sRest As String
        Dim output() As String
        Dim index As Integer
        Dim i As Integer

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try

            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                sLine = reader.ReadLine()
                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do


                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    '"Log","RecNum","DateTime","Type","EventID","Source","Category","Keywords","UserSID","Username","Computer","Description"

                    output = sLine.Split(CChar(","))

                    ' Only the number of comma fields is tested here; fewer than twelve rejects
                    ' the file.
                    If output.Length < 12 Then
                        reader.Close()
                        index = 0
                        MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                        Exit Sub
                    End If

                    ' CPFEDateTime needs at least 23 characters; a shorter value makes Substring
                    ' throw and ends the load in the Catch.
                    lines(index).dDateTime = CPFEDateTime(output(2).Trim(Chr(34)))

                    lines(index).sEventSource = output(5).Trim(Chr(34))
                    lines(index).bType = GetEventType(output(3).Trim(Chr(34)))
                    lines(index).sCategory = output(6).Trim(Chr(34))
                    lines(index).iEventID = CInt(output(4).Trim(Chr(34)))
                    lines(index).sUser = output(9).Trim(Chr(34))
                    lines(index).sComputer = output(10).Trim(Chr(34))

                    ' Description fields are rejoined from field 11 onward, the same way the
                    ' nine-column loaders rejoin from field 8.
                    If output.Length = 12 Then
                        sRest = output(11)
                    Else
                        sRest = ""
                        For i = 11 To output.GetUpperBound(0)
                            sRest &= output(i) & ","
                        Next
                        sRest = sRest.TrimEnd(CChar(","))
                    End If

                    'Testen ob mehrzeiliger Eintrag
                    If sRest.StartsWith(Chr(34)) Then
                        Do Until sRest.EndsWith(Chr(34))
                            sLine = reader.ReadLine()
                            If sLine Is Nothing Then Exit Do
                            sRest &= "," & sLine
                        Loop
                        sRest = sRest.Trim(Chr(34))
                    End If

                    sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                    lines(index).sDescription = sRest

                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)

                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using

        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads UTF-8, where most loaders use Latin-1, and skips the header. Only lines starting with
    ''' Fehler, Warnung or Informationen open an entry. User and Computer are set empty.
    ''' </summary>
    Private Sub LoadVISTACSVFile(ByVal sFile As String, ByVal bAppend As Boolean)

        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim sRest As String
        Dim output() As String
        Dim index As Integer
        Dim i As Integer

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try

            Using reader As New System.IO.StreamReader(sFile, New System.Text.UTF8Encoding)

                ' The first line is read and discarded as the header.
                sLine = reader.ReadLine()
                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do

                    ' Only these three German type names open a record, so lines starting with an
                    ' audit type or an English name are added to the previous description.
                    If sLine.StartsWith("Fehler") = False And sLine.StartsWith("Warnung") = False And sLine.StartsWith("Informationen") = False Then
                        lines(index).sDescription &= vbCrLf & sLine
                        Continue Do
                    End If

                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    output = sLine.Split(CChar(","))

                    ' Six fields are the minimum: type, date, source, ID, category and
                    ' description.
                    If output.Length < 6 Then
                        reader.Close()
                        MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                        index = 0
                        Exit Sub
                    End If

                    lines(index).dDateTime = DateConvert(output(1).Trim(Chr(34)))
                    lines(index).sEventSource = output(2).Trim(Chr(34))
                    lines(index).bType = GetEventType(output(0).Trim(Chr(34)))
                    lines(index).sCategory = output(4).Trim(Chr(34))
                    lines(index).iEventID = CInt(output(3).Trim(Chr(34)))
                    lines(index).sUser = ""
                    lines(index).sComputer = ""

                    If output.Length = 6 Then
                        sRest = output(5)
                    Else
                        sRest = ""
                        For i = 5 To output.GetUpperBound(0)
                            sRest &= output(i) & ","
                        Next
                        sRest = sRest.TrimEnd(CChar(","))
                    End If

                    'Testen ob mehrzeiliger Eintrag
                    If sRest.StartsWith(Chr(34)) Then
                        Do Until sRest.EndsWith(Chr(34))
                            sLine = reader.ReadLine()
                            If sLine Is Nothing Then Exit Do
                            sRest &= "," & sLine
                        Loop
                        sRest = sRest.Trim(Chr(34))
                    End If

                    sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                    lines(index).sDescription = sRest

                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)

                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using

        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try

    End Sub



    ''' <summary>
    ''' Reads a UTF-8 export whose header must be one of two fixed strings, English or German. A
    ''' line starting with an English or German level name and a comma opens a record; any other
    ''' nonblank line is added to the current description after a line break. Fields are level, date
    ''' and time, source, ID, task category and description; user and computer stay empty.
    ''' </summary>
    Private Sub LoadWin7CSVFile(ByVal sFile As String, ByVal bAppend As Boolean)

        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim sRest As String
        Dim output() As String
        Dim index As Integer
        Dim i As Integer

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try

            Using reader As New System.IO.StreamReader(sFile, New System.Text.UTF8Encoding)

                sLine = reader.ReadLine()

                ' Two <> tests joined with And reject the file only when the header matches
                ' neither string; an empty file yields Nothing, which matches neither.
                If sLine <> "Level,Date and Time,Source,Event ID,Task Category" And sLine <> "Ebene,Datum und Uhrzeit,Quelle,Ereignis-ID,Aufgabenkategorie" Then
                    reader.Close()
                    MsgBox("Invalid event log file. Wrong Header.")
                    Exit Sub
                End If

                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do

                    ' Audit levels are not in this list, so their lines are added to the previous
                    ' record's description instead of opening a record.
                    If sLine.StartsWith("Fehler,") = False And sLine.StartsWith("Error,") = False And sLine.StartsWith("Warnung,") = False And sLine.StartsWith("Warning,") = False And sLine.StartsWith("Informationen,") = False And sLine.StartsWith("Information,") = False Then
                        lines(index).sDescription &= vbCrLf & sLine
                        Continue Do
                    End If

                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    output = sLine.Split(CChar(","))

                    If output.Length < 6 Then
                        reader.Close()
                        MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                        index = 0
                        Exit Sub
                    End If

                    lines(index).dDateTime = DateConvert(output(1).Trim(Chr(34)))
                    lines(index).sEventSource = output(2).Trim(Chr(34))
                    lines(index).bType = GetEventType(output(0).Trim(Chr(34)))
                    lines(index).sCategory = output(4).Trim(Chr(34))
                    lines(index).iEventID = CInt(output(3).Trim(Chr(34)))
                    lines(index).sUser = ""
                    lines(index).sComputer = ""

                    If output.Length = 6 Then
                        sRest = output(5)
                    Else
                        sRest = ""
                        For i = 5 To output.GetUpperBound(0)
                            sRest &= output(i) & ","
                        Next
                        sRest = sRest.TrimEnd(CChar(","))
                    End If

                    'Testen ob mehrzeiliger Eintrag
                    If sRest.StartsWith(Chr(34)) Then
                        Do Until sRest.EndsWith(Chr(34))
                            sLine = reader.ReadLine()
                            If sLine Is Nothing Then Exit Do
                            sRest &= "," & sLine
                        Loop
                        sRest = sRest.Trim(Chr(34))
                    End If

                    sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                    lines(index).sDescription = sRest

                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)

                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using

        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Reads a tab-separated dump with no header, with the same column order as LoadCSVFile: date,
    ''' time, source, type name, category, ID, user, computer, description. A line whose first tab
    ''' is not at position 8 to 10 is added to the previous description after a comma. Quotes are
    ''' left as they are, and errors end in a message box.
    ''' </summary>
    Private Sub LoadEVTTXTFile(ByVal sFile As String, ByVal bAppend As Boolean)
        ' LogParser DUMP
        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim output() As String
        Dim datum() As String
        Dim index As Integer
        Dim i As Integer
        Dim startsep As Integer
        Dim sRest As String

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try
            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do
                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    ' For a record line the first tab sits at the date's length: '12/31/2010'
                    ' followed by a tab gives 10.
                    startsep = sLine.IndexOf(ControlChars.Tab)

                    If startsep < 8 Or startsep > 10 Then
                        'Zeile dazuhängen.
                        lines(index - 1).sDescription &= "," & sLine
                        index -= 1
                    Else

                        output = sLine.Split(vbTab)

                        If output.Length < 9 Then
                            reader.Close()
                            index = 0
                            MsgBox("Invalid event log file.")
                            Exit Sub
                        End If
                        If InStr(output(0), "/") Then
                            datum = output(0).Split("/")
                            lines(index).dDateTime = DateSerial(datum(2), datum(0), datum(1)) & " " & output(1)
                        Else
                            datum = output(0).Split(".")
                            lines(index).dDateTime = DateSerial(datum(2), datum(1), datum(0)) & " " & output(1)
                        End If
                        lines(index).sEventSource = output(2)
                        lines(index).bType = GetEventType(output(3))
                        lines(index).sCategory = output(4)
                        lines(index).iEventID = output(5)
                        lines(index).sUser = output(6)
                        lines(index).sComputer = output(7)

                        ' Extra tab fields from 8 onward are rejoined with commas, so tabs inside
                        ' a description turn into commas.
                        If output.Length = 9 Then
                            sRest = output(8)
                        Else
                            sRest = ""
                            For i = 8 To output.GetUpperBound(0)
                                sRest &= output(i) & ","
                            Next
                            sRest = sRest.TrimEnd(CChar(","))
                        End If

                        lines(index).sDescription = sRest

                    End If
                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)
                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using
        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads a comma-separated export with no header, a numeric type and the column order date,
    ''' time, type, category, ID, source, user, computer, description. Record and continuation lines
    ''' are told apart by the position of the first comma, and quoted descriptions may span lines as
    ''' in LoadCSVFile. It is the fallback of LoadCSVFile, and its own errors end in a message box.
    ''' </summary>
    Private Sub LoadMPSCSVFile(ByVal sFile As String, ByVal bAppend As Boolean)
        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim output() As String
        Dim datum() As String
        Dim index As Integer
        Dim i As Integer
        Dim startsep As Integer
        Dim sRest As String

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try


            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do
                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    startsep = sLine.IndexOf(",")

                    If startsep < 8 Or startsep > 10 Then
                        'Zeile dazuhängen.
                        lines(index - 1).sDescription &= "," & sLine
                        index -= 1
                    Else

                        output = sLine.Split(CChar(","))

                        If output.Length < 9 Then
                            reader.Close()
                            index = 0
                            MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                            Exit Sub
                        End If
                        If InStr(output(0), "/") Then
                            datum = output(0).Split("/")
                            lines(index).dDateTime = DateSerial(datum(2), datum(0), datum(1)) & " " & output(1)
                        Else
                            datum = output(0).Split(".")
                            lines(index).dDateTime = DateSerial(datum(2), datum(1), datum(0)) & " " & output(1)
                        End If
                        ' The numeric type is stored as it stands, so ShowFrame gives an icon only
                        ' to the values 1, 2, 4, 8 and 16.
                        lines(index).bType = output(2)
                        lines(index).sEventSource = output(5)
                        lines(index).sCategory = output(3)
                        lines(index).iEventID = output(4)
                        lines(index).sUser = output(6)
                        lines(index).sComputer = output(7)

                        If output.Length = 9 Then
                            sRest = output(8)
                        Else
                            sRest = ""
                            For i = 8 To output.GetUpperBound(0)
                                sRest &= output(i) & ","
                            Next
                            sRest = sRest.TrimEnd(CChar(","))
                        End If

                        If sRest.StartsWith(Chr(34)) Then
                            Do Until sRest.EndsWith(Chr(34))
                                sLine = reader.ReadLine()
                                If sLine Is Nothing Then Exit Do
                                sRest &= "," & sLine
                            Loop
                            sRest = sRest.Trim(Chr(34))
                        End If

                        sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                        lines(index).sDescription = sRest

                    End If
                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)
                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using
        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Requires an exact header line, then reads comma-separated rows of date, time, type name,
    ''' computer, ID, source, task category, user and description. Continuation lines and quoted
    ''' multi-line descriptions are handled as in LoadCSVFile.
    ''' </summary>
    Private Sub LoadMPS2009CSVFile(ByVal sFile As String, ByVal bAppend As Boolean)

        ' LogParser 2 und 2.2 DUMP 
        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim output() As String
        Dim datum() As String
        Dim index As Integer
        Dim i As Integer
        Dim startsep As Integer
        Dim sRest As String

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try


            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                sLine = reader.ReadLine()
                ' An empty file yields Nothing here, which differs from the header string, so it
                ' is rejected as well.
                If sLine <> "Date,Time,Type/Level,Computer Name,Event Code,Source,Task Category,Username,Description" Then
                    reader.Close()
                    MsgBox("Invalid event log file. Header missing.")
                    Exit Sub
                End If

                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do
                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    startsep = sLine.IndexOf(",")

                    If startsep < 8 Or startsep > 10 Then
                        'Zeile dazuhängen.
                        lines(index - 1).sDescription &= "," & sLine
                        index -= 1
                    Else

                        output = sLine.Split(CChar(","))

                        If output.Length < 9 Then
                            reader.Close()
                            index = 0
                            MsgBox("Invalid event log file.")
                            Exit Sub
                        End If

                        ' There is no day.month.year branch here: a date without '/' leaves datum
                        ' with one element, datum(2) throws, and the Catch reports it.
                        datum = output(0).Split("/")
                        lines(index).dDateTime = DateSerial(datum(2), datum(0), datum(1)) & " " & output(1)
                        lines(index).bType = GetEventType(output(2))
                        lines(index).sComputer = output(3)
                        lines(index).iEventID = output(4)
                        lines(index).sEventSource = output(5)
                        lines(index).sCategory = output(6)
                        lines(index).sUser = output(7)

                        If output.Length = 9 Then
                            sRest = output(8)
                        Else
                            sRest = ""
                            For i = 8 To output.GetUpperBound(0)
                                sRest &= output(i) & ","
                            Next
                            sRest = sRest.TrimEnd(CChar(","))
                        End If

                        If sRest.StartsWith(Chr(34)) Then
                            Do Until sRest.EndsWith(Chr(34))
                                sLine = reader.ReadLine()
                                If sLine Is Nothing Then Exit Do
                                sRest &= "," & sLine
                            Loop
                            sRest = sRest.Trim(Chr(34))
                        End If

                        sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                        lines(index).sDescription = sRest

                    End If
                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)
                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using

        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads an export with a fixed German header and eight named columns: type name, date, time,
    ''' source, category, ID, user and computer, with any ninth field onward used as description.
    ''' Rows of seven bare commas are skipped as empty. There is no field-count check, so a row with
    ''' fewer than eight fields throws and the Catch reports it.
    ''' </summary>
    Private Sub LoadCSVFile2003(ByVal sFile As String, ByVal bAppend As Boolean)

        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim output() As String
        Dim index As Integer
        Dim i As Integer
        Dim sRest As String

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try

            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                sLine = reader.ReadLine()
                If sLine <> "Typ,Datum,Uhrzeit,Quelle,Kategorie,Ereignis,Benutzer,Computer" Then
                    reader.Close()
                    MsgBox("Invalid event log file. Header missing.")
                    Exit Sub
                End If

                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Or sLine = ",,,,,,," Then Continue Do
                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    output = sLine.Split(CChar(","))

                    lines(index).bType = GetEventType(output(0))

                    ' Date and time are in separate columns and are joined with a space before
                    ' DateConvert. Example: '17.03.2010' and '09:36:53' become '17.03.2010
                    ' 09:36:53', which is parsed with German rules.
                    lines(index).dDateTime = DateConvert(output(1) & " " & output(2))
                    lines(index).sEventSource = output(3)
                    lines(index).sCategory = output(4)
                    lines(index).iEventID = output(5)
                    lines(index).sUser = output(6)
                    lines(index).sComputer = output(7)
                    lines(index).sDescription = ""

                    If output.Length = 9 Then
                        sRest = output(8)
                    Else
                        sRest = ""
                        For i = 8 To output.GetUpperBound(0)
                            sRest &= output(i) & ","
                        Next
                        sRest = sRest.TrimEnd(CChar(","))
                    End If

                    If sRest.StartsWith(Chr(34)) Then
                        Do Until sRest.EndsWith(Chr(34))
                            sLine = reader.ReadLine()
                            If sLine Is Nothing Then Exit Do
                            sRest &= "," & sLine
                        Loop
                        sRest = sRest.Trim(Chr(34))
                    End If

                    sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                    lines(index).sDescription = sRest


                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)
                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using
        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Takes the same steps and reads the same column order as LoadMPSCSVFile; it is reached only
    ''' through the open dialog's fourth file type.
    ''' </summary>
    Private Sub LoadMPSOLDCSVFile(ByVal sFile As String, ByVal bAppend As Boolean)

        'EventDaten aus CSV-Datei einlesen
        'Append: anhängen

        bIsLoaded = False

        Dim sLine As String
        Dim output() As String
        Dim datum() As String
        Dim index As Integer
        Dim i As Integer
        Dim startsep As Integer
        Dim sRest As String

        If Not bAppend Then
            vsb.Maximum = 1
            'Anzahl der Zeilen im GRID festlegen
            grid.Rows.Clear()
            For i = 1 To maxgrid
                grid.Rows.Add()
            Next
            index = 0
            ReDim lines(REDIMSTEP)
            arrtoggle.Clear()
        Else
            index = maxlines
        End If

        Try


            Using reader As New System.IO.StreamReader(sFile, System.Text.Encoding.GetEncoding("iso-8859-1"))

                Do
                    sLine = reader.ReadLine()
                    If sLine = "" Then Continue Do
                    index += 1
                    If lines.GetUpperBound(0) < index Then
                        ReDim Preserve lines(lines.GetUpperBound(0) + REDIMSTEP)
                    End If

                    startsep = sLine.IndexOf(",")

                    If startsep < 8 Or startsep > 10 Then
                        'Zeile dazuhängen.
                        lines(index - 1).sDescription &= "," & sLine
                        index -= 1
                    Else

                        output = sLine.Split(CChar(","))

                        If output.Length < 9 Then
                            reader.Close()
                            index = 0
                            MsgBox("Invalid event log file. (Use DUMPEL.EXE)")
                            Exit Sub
                        End If
                        If InStr(output(0), "/") Then
                            datum = output(0).Split("/")
                            lines(index).dDateTime = DateSerial(datum(2), datum(0), datum(1)) & " " & output(1)
                        Else
                            datum = output(0).Split(".")
                            lines(index).dDateTime = DateSerial(datum(2), datum(1), datum(0)) & " " & output(1)
                        End If
                        lines(index).bType = output(2)
                        lines(index).sEventSource = output(5)
                        lines(index).sCategory = output(3)
                        lines(index).iEventID = output(4)
                        lines(index).sUser = output(6)
                        lines(index).sComputer = output(7)

                        If output.Length = 9 Then
                            sRest = output(8)
                        Else
                            sRest = ""
                            For i = 8 To output.GetUpperBound(0)
                                sRest &= output(i) & ","
                            Next
                            sRest = sRest.TrimEnd(CChar(","))
                        End If

                        If sRest.StartsWith(Chr(34)) Then
                            Do Until sRest.EndsWith(Chr(34))
                                sLine = reader.ReadLine()
                                If sLine Is Nothing Then Exit Do
                                sRest &= "," & sLine
                            Loop
                            sRest = sRest.Trim(Chr(34))
                        End If

                        sRest = sRest.Replace(Chr(34) & Chr(34), Chr(34))

                        lines(index).sDescription = sRest

                    End If
                Loop Until sLine Is Nothing

                reader.Close()

                maxlines = index
                maxindex = index

                vsb.Maximum = Maximum(1, index)

                ReDim Me.index(maxindex)
                'Index des Index-Arrays initialisieren
                For i = 1 To maxindex
                    Me.index(i) = i
                Next

                bIsLoaded = True
                filterenabled = False
                Me.Text = sBASE & " - " & sFile

                ShowFrame()
            End Using
        Catch ex As Exception
            MsgBox("Unable to read file '" & sFile & "'. " & vbNewLine & ex.Message)
        End Try

    End Sub

    Private Sub Form1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' One wheel notch reports a Delta of 120, so each notch moves the top row by one entry:
        ' scrolling down gives -120 and so Value + 1. The bounds passed are 1 and Maximum -
        ' LargeChange + 1, which keeps the last page full.
        vsb.Value = Maximum(1, Minimum(vsb.Maximum - vsb.LargeChange + 1, vsb.Value - e.Delta / 120))
        ' Called directly because ValueChanged does not fire when the value stays the same, for
        ' example when already at the top.
        ShowFrame()
    End Sub

    ''' <summary>
    ''' Lays out the description box, grid, scroll bar and buttons from the form height, then
    ''' recomputes how many grid rows fit and adjusts the row count and scroll range. Nothing
    ''' happens while the form is minimized.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        txt_Description.Top = Me.Height - txt_Description.Height - MenuStrip1.Height
        grid.Height = txt_Description.Top - grid.Top - 2
        grid.Width = vsb.Left - 2

        ' The scroll bar leaves room for the two buttons, and btn_End is placed directly below it.
        vsb.Height = grid.Height - btn_End.Height - btn_Top.Height
        btn_Top.Left = vsb.Left
        btn_End.Left = vsb.Left
        btn_End.Top = vsb.Top + vsb.Height + 1

        ResizeDescription()

        ' Integer division drops a partly visible row. Example: a grid 430 high with a 25-high
        ' header and rows 22 high gives 405 \ 22 = 18 rows.
        maxgrid = (grid.Height - grid.ColumnHeadersHeight) \ grid.RowTemplate.Height
        If maxgrid <> grid.Rows.Count Then
            ModifyGridCount()
        End If

        ' LargeChange doubles as the page size, so the top position can reach at most Maximum -
        ' LargeChange + 1.
        vsb.LargeChange = maxgrid
        ' Example: 200 entries and 15 rows allow top positions 1 to 200 - 15 + 1 = 186; with 10
        ' entries the range stays at 1.
        If maxindex > maxgrid Then
            vsb.Maximum = maxindex
        Else
            vsb.Maximum = 1
        End If
    End Sub

    ''' <summary>
    ''' Sets the description column (index 7) to the grid width minus the widths of the first seven
    ''' columns and 3 more.
    ''' </summary>
    Private Sub ResizeDescription()
        Dim i As Integer
        Dim la As Integer = 0

        With grid
            For i = 0 To 6
                la += .Columns(i).Width
            Next

            .Columns("colDescription").Width = .Width - la - 3
        End With
    End Sub

    ''' <summary>
    ''' Removes rows from the end or appends blank ones until the grid has maxgrid rows; it does
    ''' nothing when maxgrid is 1 or less. New rows stay blank until ShowFrame fills them.
    ''' </summary>
    Private Sub ModifyGridCount()
        Dim i As Integer

        If maxgrid <= 1 Then Exit Sub
        If maxgrid < grid.Rows.Count Then
            ' Removes from the highest index down so each removal leaves the positions of the rows
            ' still to go unchanged. Example: 20 rows and maxgrid 18 remove the rows at indices 19
            ' and 18.
            For i = grid.Rows.Count To maxgrid + 1 Step -1
                grid.Rows.Remove(grid.Rows(i - 1))
            Next
        Else
            For i = 1 To maxgrid - grid.Rows.Count
                grid.Rows.Add()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Refills every grid row from the current top position: row i shows display position i +
    ''' vsb.Value, looked up through index into lines, and rows past maxindex are blanked.
    ''' Background colors are reset on each pass, light green for marked entries and orange for
    ''' toggled ones, which wins because it is applied last. The description box is refreshed at the
    ''' end, because the selected row may now show a different entry.
    ''' </summary>
    Private Sub ShowFrame()
        'Je nach aktueller Position die Zeilen mit Daten füllen
        Dim i As Integer
        Dim y As Integer
        Dim k As Integer
        Dim n As Integer
        Dim linec As String


        If Not bIsLoaded Then Exit Sub

        ' Position 0 would read index slot 0, which is not part of the display order.
        If vsb.Value < 1 Then vsb.Value = 1

        With grid
            For i = 0 To .Rows.Count - 1

                ' Example: with vsb.Value 1471 and 30 rows, row 0 shows position 1471 and row 29
                ' shows position 1500.
                y = i + vsb.Value

                If y <= maxindex Then
                    .Rows(i).Cells(0).Value = lines(index(y)).dDateTime
                    ' Maps the flag to image list positions 0 to 4; any other value, such as 0 for
                    ' an unrecognized type, shows no icon.
                    Select Case lines(index(y)).bType
                        Case 1 'Fehler
                            k = 0
                        Case 2 'Warnung
                            k = 1
                        Case 4 'Information
                            k = 2
                        Case 8 'Überwachung erfolgreich
                            k = 3
                        Case 16 'Überwachungsfehler
                            k = 4
                        Case Else
                            k = -1
                    End Select
                    .Rows(i).Cells(1).Value = If(k < 0, Nothing, img1.Images(k))
                    .Rows(i).Cells(2).Value = lines(index(y)).sCategory
                    .Rows(i).Cells(3).Value = lines(index(y)).iEventID
                    .Rows(i).Cells(4).Value = lines(index(y)).sEventSource
                    .Rows(i).Cells(5).Value = lines(index(y)).sUser
                    .Rows(i).Cells(6).Value = lines(index(y)).sComputer
                    .Rows(i).Cells(7).Value = lines(index(y)).sDescription
                    ' Marks are matched against 'ID;Source', for example '1015;Service'; a mark
                    ' term found anywhere in that text, ignoring case, colors the row.
                    linec = lines(index(y)).iEventID & ";" & lines(index(y)).sEventSource
                    If IsMarked(linec) Then
                        For n = 0 To 7
                            .Rows(i).Cells(n).Style.BackColor = Color.LightGreen
                        Next
                    Else
                        For n = 0 To 7
                            .Rows(i).Cells(n).Style.BackColor = Color.White
                        Next
                    End If

                    ' arrtoggle holds lines slot numbers, so the highlight follows the entry
                    ' through sorting and filtering.
                    If arrtoggle.Contains(index(y)) Then
                        For n = 0 To 7
                            .Rows(i).Cells(n).Style.BackColor = Color.Orange
                        Next
                    End If


                Else
                    .Rows(i).Cells(0).Value = ""
                    .Rows(i).Cells(1).Value = Nothing
                    .Rows(i).Cells(2).Value = ""
                    .Rows(i).Cells(3).Value = ""
                    .Rows(i).Cells(4).Value = ""
                    .Rows(i).Cells(5).Value = ""
                    .Rows(i).Cells(6).Value = ""
                    .Rows(i).Cells(7).Value = ""
                End If
            Next
        End With

        ShowDescription()

    End Sub

    ''' <summary>
    ''' Redraws after any size change so that rows added by Form1_Resize get filled.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ShowFrame()
    End Sub


    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        'Zeile in die Zwischenablage kopieren
        DoCopyItem()
    End Sub

    ''' <summary>
    ''' Opens a new details window for the selected row; rows past the last entry are ignored. Time,
    ''' category, ID, source, user, computer and description are copied from the displayed cells,
    ''' while the type name and iType come from the entry itself, with iType in the same 0 to 4
    ''' order as the grid icons.
    ''' </summary>
    Private Sub grid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid.CellDoubleClick
        'Details anzeigen
        Dim f As New frmDetails
        Dim l As Integer

        ' Row index plus the top position gives the display position, the same mapping ShowFrame
        ' uses.
        l = grid.CurrentRow.Index + vsb.Value
        If l > maxindex Then Exit Sub

        Dim sT As String
        Dim rowcells As DataGridViewCellCollection = grid.SelectedRows(0).Cells
        sT = ""
        ' A type outside the five flags leaves sT empty and does not set iType.
        Select Case lines(index(l)).bType
            Case 1
                sT = "Error"
                f.iType = 0
            Case 2
                sT = "Warning"
                f.iType = 1
            Case 4
                sT = "Information"
                f.iType = 2
            Case 8
                sT = "Audit Success"
                f.iType = 3
            Case 16
                sT = "Audit Failure"
                f.iType = 4
        End Select

        With f
            .txt_Type.Text = sT
            .txt_Time.Text = rowcells(0).Value
            .txt_Category.Text = rowcells(2).Value
            .txt_ID.Text = rowcells(3).Value
            .txt_Source.Text = rowcells(4).Value
            .txt_User.Text = rowcells(5).Value
            .txt_Computer.Text = rowcells(6).Value
            .txt_Description.Text = rowcells(7).Value
        End With

        f.Show()

    End Sub

    Private Sub grid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid.SelectionChanged
        ShowDescription()
    End Sub

    ''' <summary>
    ''' Shows column 7 of the first selected row; with nothing selected the box keeps its previous
    ''' text.
    ''' </summary>
    Private Sub ShowDescription()

        If grid.SelectedRows.Count = 0 Then Exit Sub

        With grid.SelectedRows(0).Cells
            txt_Description.Text = .Item(7).Value
        End With

    End Sub

    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

    End Sub

    ''' <summary>
    ''' Every change of the scroll bar value, including those made in code, redraws the grid.
    ''' </summary>
    Private Sub vsb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsb.ValueChanged
        ShowFrame()
    End Sub

    ''' <summary>
    ''' Fills Dialog1 from the current filter state and, on OK, copies its values back and rebuilds
    ''' the split arrays. The display order is rebuilt only when Dialog1 reports a change: through
    ''' ApplyFilters with filtering on, otherwise through RemoveFilters, and both re-sort. The grid
    ''' is redrawn after any OK.
    ''' </summary>
    Private Sub FilterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterToolStripMenuItem.Click
        Dim d As Windows.Forms.DialogResult

        With Dialog1
            .txt_Mark.Text = filtermark
            .rdo_OFF.Checked = Not filterenabled
            .rdo_ON.Checked = filterenabled
            .iFiltertype = filtertype
            ' Joining the split arrays with ';' gives back the original strings, because they were
            ' split on the same character.
            .txt_Include.Text = Join(arrinclude, ";")
            .txt_Exclude.Text = Join(arrexclude, ";")
        End With


        d = Dialog1.ShowDialog()

        If d = Windows.Forms.DialogResult.OK Then
            With Dialog1
                filtermark = .txt_Mark.Text
                filterexclude = .txt_Exclude.Text
                filterinclude = .txt_Include.Text
                filterenabled = .rdo_ON.Checked
                filtertype = .iFiltertype
            End With

            CreateFilterArrays()

            If Dialog1.somethingchanged Then
                If filterenabled Then
                    ApplyFilters(arrinclude, arrexclude)
                Else
                    RemoveFilters()
                End If
            End If

            ShowFrame()

        End If
    End Sub

    ''' <summary>
    ''' Takes the event ID and source text shown in the selected row (columns 3 and 4) and adds one
    ''' of them as an include (I), exclude (E) or mark (M) term. The column and type codes come from
    ''' the six context-menu handlers below; any other code does nothing.
    ''' </summary>
    Private Sub AddFilterFromContext(ByVal sColumn As String, ByVal sType As String)
        Dim l As Integer

        ' Selected row index plus the top position gives the display position; rows past maxindex
        ' are blank and are ignored.
        l = grid.SelectedRows(0).Index + vsb.Value
        If l > maxindex Then Exit Sub

        With grid.SelectedRows(0).Cells
            Dim sID As String
            Dim sSource As String
            sID = .Item(3).Value
            sSource = .Item(4).Value


            Select Case sColumn
                Case "ID"
                    Select Case sType
                        Case "I"
                            AddFilter(sID, "", "")
                        Case "E"
                            AddFilter("", sID, "")
                        Case "M"
                            AddFilter("", "", sID)

                    End Select

                Case "Source"
                    Select Case sType
                        Case "I"
                            AddFilter(sSource, "", "")
                        Case "E"
                            AddFilter("", sSource, "")
                        Case "M"
                            AddFilter("", "", sSource)
                    End Select

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Appends each nonempty argument to its ';' list, then rebuilds the arrays, reruns
    ''' ApplyFilters and redraws. Include and exclude terms switch filtering on; a mark term alone
    ''' does not, yet ApplyFilters still runs with the current lists.
    ''' </summary>
    Private Sub AddFilter(ByVal sInclude As String, ByVal sExclude As String, ByVal sMark As String)

        If sInclude <> "" Then
            filterenabled = True
            ' The match-all '*' is replaced rather than extended: '*' plus '1015' gives '1015',
            ' and adding 'Service' after that gives '1015;Service'.
            If filterinclude <> "" And filterinclude <> "*" Then
                filterinclude &= ";" & sInclude
            Else
                filterinclude = sInclude
            End If

        End If

        If sExclude <> "" Then
            filterenabled = True
            If filterexclude <> "" Then
                filterexclude &= ";" & sExclude
            Else
                filterexclude = sExclude
            End If
        End If

        If sMark <> "" Then
            If filtermark <> "" Then
                filtermark &= ";" & sMark
            Else
                filtermark = sMark
            End If

        End If


        CreateFilterArrays()

        ApplyFilters(arrinclude, arrexclude)

        ShowFrame()

    End Sub

    ''' <summary>
    ''' Splitting an empty string yields one empty element, never an empty array, which is why the
    ''' filter and mark loops skip or treat '' specially.
    ''' </summary>
    Private Sub CreateFilterArrays()
        'Array aus Filter erzeugen
        arrmark = filtermark.Split(CChar(";"))
        arrexclude = filterexclude.Split(CChar(";"))
        arrinclude = filterinclude.Split(CChar(";"))
    End Sub

    ''' <summary>
    ''' True when any nonempty mark term occurs in s, ignoring case. Because it matches substrings,
    ''' a mark '101' also matches ID 1015 and any source containing '101'. No return type is
    ''' declared, so the result is an Object holding a Boolean.
    ''' </summary>
    Private Function IsMarked(ByVal s As Object)
        'Prüfen ob aktuelle Zeile zu markieren ist
        IsMarked = False
        Dim i As Object
        Dim j As Integer
        For Each i In arrmark
            If i = "" Then Continue For
            j = InStr(s, i, CompareMethod.Text)
            If j <> 0 Then IsMarked = True : Exit Function

        Next

    End Function

    ''' <summary>
    ''' Keys move the visible window rather than the data: Home and End jump to the first and last
    ''' page and select the first or last row, PageUp and PageDown move by maxgrid within the scroll
    ''' range, Up and Down scroll one entry only when the current cell is already in the top or
    ''' bottom row, and F3 repeats the search.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Home
                vsb.Value = 1
                grid.CurrentCell = grid.Rows(0).Cells(0)
            Case Keys.End
                ' Top position of the last page is Maximum - LargeChange + 1, for example 1500 -
                ' 30 + 1 = 1471.
                vsb.Value = vsb.Maximum - vsb.LargeChange + 1
                grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(0)
            Case Keys.PageUp
                vsb.Value = Maximum(1, vsb.Value - maxgrid)
            Case Keys.PageDown
                vsb.Value = Minimum(vsb.Maximum - vsb.LargeChange + 1, vsb.Value + maxgrid)
            Case Keys.Up
                If grid.CurrentCell.RowIndex = 0 Then vsb.Value = Maximum(1, vsb.Value - 1)
            Case Keys.Down
                If grid.CurrentCell.RowIndex = grid.Rows.Count - 1 Then vsb.Value = Minimum(vsb.Maximum - vsb.LargeChange + 1, vsb.Value + 1)
            Case Keys.F3
                ResumeSearch()
        End Select


    End Sub

    Private Sub AppendToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendToolStripMenuItem.Click
        OpenDialog(True)
    End Sub

    ''' <summary>
    ''' Shows the open dialog in the last folder, or in %TEMP%, and loads the chosen file with the
    ''' loader that matches both the extension and the selected file type: a .txt file only with
    ''' type 1, a .csv file with types 2 to 9, where 9 detects the layout from the header. Any other
    ''' combination loads nothing, but the folder is still remembered on OK.
    ''' </summary>
    Private Sub OpenDialog(ByVal bAppend As Boolean)
        Dim d As Windows.Forms.DialogResult

        With OpenFileDialog1
            If sLastPath = "" Then
                .InitialDirectory = Environment.ExpandEnvironmentVariables("%TEMP%")
            Else
                .InitialDirectory = sLastPath
            End If

            .FileName = ""

            d = .ShowDialog

            If d = Windows.Forms.DialogResult.OK Then

                sLogfile = .FileName

                If sLogfile.ToLower.EndsWith("txt") Then
                    Select Case .FilterIndex
                        Case 1
                            LoadEVTTXTFile(sLogfile, bAppend)
                    End Select
                ElseIf sLogfile.ToLower.EndsWith("csv") Then
                    Select Case .FilterIndex
                        Case 2
                            LoadCSVFile(sLogfile, bAppend)
                        Case 3
                            LoadMPS2009CSVFile(sLogfile, bAppend)
                        Case 4
                            LoadMPSOLDCSVFile(sLogfile, bAppend)
                        Case 5
                            LoadElmeliaCSVFile(sLogfile, bAppend)
                        Case 6
                            LoadPFECSVFile(sLogfile, bAppend)
                        Case 7
                            LoadVISTACSVFile(sLogfile, bAppend)
                        Case 8
                            LoadWin7CSVFile(sLogfile, bAppend)
                        Case 9 'Protokolldatei identifizieren
                            IdentifyCSV(sLogfile, bAppend)
                    End Select
                End If

                sLastPath = GetPath(sLogfile)

            End If
        End With

    End Sub

    ''' <summary>
    ''' Scrolls to the first entry, selects the top row and gives the focus back to the grid.
    ''' </summary>
    Private Sub btn_Top_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Top.Click
        vsb.Value = 1
        grid.CurrentCell = grid.Rows(0).Cells(0)
        grid.Focus()
    End Sub

    ''' <summary>
    ''' Scrolls to the last page, selects the bottom row and gives the focus back to the grid.
    ''' </summary>
    Private Sub btn_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_End.Click
        vsb.Value = vsb.Maximum - vsb.LargeChange + 1
        grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(0)
        grid.Focus()
    End Sub

    ''' <summary>
    ''' Puts every loaded entry back into the display order in file sequence, jumps to the top and
    ''' re-sorts by the current column and direction.
    ''' </summary>
    Private Sub RemoveFilters()

        maxindex = maxlines

        vsb.Maximum = Maximum(1, maxindex)
        vsb.Value = 1

        ReDim index(maxindex)
        'Index des Index-Arrays initialisieren
        For i As Integer = 1 To maxindex
            index(i) = i
        Next

        DoSorting()

    End Sub

    ''' <summary>
    ''' Rebuilds index from all entries in file order, keeping those that pass three tests, then
    ''' re-sorts. An entry needs a type bit that is set in filtertype, a match for at least one
    ''' include term in 'ID|Source|Description' (or an include term that is '*' or empty), and no
    ''' match for any exclude term, so exclude wins over include. Terms match as substrings ignoring
    ''' case. The view returns to the top.
    ''' </summary>
    Private Sub ApplyFilters(ByVal posFilter As String(), ByVal negFilter As String())
        Dim bShow As Boolean
        Dim l As String
        Dim iPos As Integer
        Dim s, search As String

        'Index für Sortierung
        ReDim index(maxlines)

        maxindex = 0
        For i As Integer = 1 To maxlines

            'TEST EVENTTYPE
            bShow = Not ((filtertype And lines(i).bType) = 0)
            If Not bShow Then Continue For


            ' Only ID, source and description are searched; category, user and computer are not.
            search = lines(i).iEventID & "|" & lines(i).sEventSource & "|" & lines(i).sDescription

            bShow = False
            'Positivfilter
            For Each l In posFilter
                If l = "*" Or l = "" Then bShow = True : Exit For
                iPos = InStr(search, l, CompareMethod.Text)
                'INDIVIDUEL prüfen
                If iPos <> 0 Then bShow = True
            Next
            'Negativfilter
            For Each s In negFilter
                If s = "" Then Continue For
                ' A '*' exclude term hides every entry, even one an include term matched.
                If s = "*" Then bShow = False : Exit For
                iPos = InStr(search, s, CompareMethod.Text)

                If iPos <> 0 Then
                    bShow = False : Exit For
                End If

            Next
            'POST
            If bShow Then
                maxindex += 1
                ' Stores lines slot numbers in file order; DoSorting then reorders slots 1 to
                ' maxindex.
                index(maxindex) = i
            End If

        Next


        vsb.Maximum = Maximum(1, maxindex)
        vsb.Value = 1

        DoSorting()
    End Sub

    ''' <summary>
    ''' Records the sort column and direction and shows the arrow on that header only; the glyphs of
    ''' the sortable columns 0, 1, 3 and 4 are cleared first.
    ''' </summary>
    Private Sub SetSortOrder(ByVal iCol As Integer, ByVal bAsc As Boolean)
        bAscending = bAsc
        iOrder = iCol

        grid.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.None
        grid.Columns(1).HeaderCell.SortGlyphDirection = SortOrder.None
        grid.Columns(3).HeaderCell.SortGlyphDirection = SortOrder.None
        grid.Columns(4).HeaderCell.SortGlyphDirection = SortOrder.None

        grid.Columns(iOrder).HeaderCell.SortGlyphDirection = CInt(IIf(bAscending, SortOrder.Ascending, SortOrder.Descending))
    End Sub

    ''' <summary>
    ''' Sorting is offered only for date, type, ID and source. The direction is one shared flag
    ''' flipped on every click, so clicking a different column sorts it opposite to the direction
    ''' used last.
    ''' </summary>
    Private Sub grid_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.ColumnHeaderMouseClick

        If e.ColumnIndex <> 0 And e.ColumnIndex <> 1 And e.ColumnIndex <> 3 And e.ColumnIndex <> 4 Then Exit Sub

        SetSortOrder(e.ColumnIndex, Not bAscending)

        DoSorting()
        vsb.Value = 1
        ShowFrame()

    End Sub


    ''' <summary>
    ''' Sorts index slots 1 to maxindex (start 1, length maxindex) with the comparer for iOrder,
    ''' leaving slot 0 alone; with maxindex 0 nothing moves. Example: index slots 1 to 3 holding 1,
    ''' 2, 3 with times 10:00, 09:00 and 11:00 become 3, 1, 2 when descending. Any other iOrder
    ''' leaves index unchanged.
    ''' </summary>
    Private Sub DoSorting()
        Select Case iOrder
            Case 0
                Array.Sort(index, 1, maxindex, New sortDate(lines, CInt(IIf(bAscending, SortOrder.Ascending, SortOrder.Descending))))
            Case 1
                Array.Sort(index, 1, maxindex, New sortType(lines, CInt(IIf(bAscending, SortOrder.Ascending, SortOrder.Descending))))
            Case 3
                Array.Sort(index, 1, maxindex, New sortEventID(lines, CInt(IIf(bAscending, SortOrder.Ascending, SortOrder.Descending))))
            Case 4
                Array.Sort(index, 1, maxindex, New sortEventSource(lines, CInt(IIf(bAscending, SortOrder.Ascending, SortOrder.Descending))))
        End Select
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem1.Click
        DoCopyItem()
    End Sub

    ''' <summary>
    ''' Builds a plain-text block for the selected entry and puts it on the clipboard: time, type
    ''' name, ID and source on separate lines, then 'Description:' with the text on the following
    ''' lines. Values come from the displayed cells except the type, which is read from the entry;
    ''' rows past the last entry are ignored.
    ''' </summary>
    Private Sub DoCopyItem()
        'Line ist ausgewählt -> kopieren in die Zwischenablage

        Dim l As Integer
        Dim sText As String


        l = grid.SelectedRows(0).Index + vsb.Value
        If l > maxindex Then Exit Sub

        With grid.SelectedRows(0).Cells
            sText = "Time: " & .Item(0).Value

            sText = sText & vbCrLf & "Event Type: "
            Select Case lines(index(l)).bType
                Case 1
                    sText = sText & "Error"
                Case 2
                    sText = sText & "Warning"
                Case 4
                    sText = sText & "Information"
                Case 8
                    sText = sText & "Audit Success"
                Case 16
                    sText = sText & "Audit Failure"
            End Select
            sText = sText & vbCrLf & "Event ID: " & .Item(3).Value
            sText = sText & vbCrLf & "Event Source: " & .Item(4).Value
            sText = sText & vbCrLf & "Description:" & vbCrLf & .Item(7).Value

        End With

        ' Clipboard.SetText rejects an empty string, but sText always starts with 'Time: ' and so
        ' is never empty.
        Clipboard.SetText(sText)

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
    Private Sub ExcludeIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeIDToolStripMenuItem.Click
        AddFilterFromContext("ID", "E")
    End Sub

    Private Sub ExcludeSourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeSourceToolStripMenuItem.Click
        AddFilterFromContext("Source", "E")
    End Sub

    Private Sub IncludeIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeIDToolStripMenuItem.Click
        AddFilterFromContext("ID", "I")
    End Sub

    Private Sub IncludeSourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeSourceToolStripMenuItem.Click
        AddFilterFromContext("Source", "I")
    End Sub

    Private Sub MarkIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkIDToolStripMenuItem.Click
        AddFilterFromContext("ID", "M")
    End Sub

    Private Sub MarkSourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkSourceToolStripMenuItem.Click
        AddFilterFromContext("Source", "M")
    End Sub

    ''' <summary>
    ''' Reads fixed positions: characters 0-1, 3-4 and 6-9, with the time at 11-18. The first pair
    ''' goes to DateSerial's month argument and the second to its day, so '03/17/2010 09:36:53'
    ''' gives 17 March 2010 09:36:53; the joined text is converted to DateTime in the current
    ''' culture.
    ''' </summary>
    Private Function CENUDateTime(ByVal s As String) As DateTime
        'Konvertiert CENU Datum und Uhrzeit zur VB-Datetime
        Dim mon As Integer
        Dim tag As Integer
        Dim jahr As Integer
        tag = CInt(s.Substring(0, 2))
        mon = CInt(s.Substring(3, 2))
        jahr = CInt(s.Substring(6, 4))
        CENUDateTime = DateSerial(jahr, tag, mon) & " " & s.Substring(11, 8)
    End Function

    ''' <summary>
    ''' Reads a year-first value by position: year at 0-3, month at 5-6, day at 8-9, and 12
    ''' characters of time from 11. Example: '2010-03-17 09:36:53.000' gives 2010, 3, 17 and
    ''' '09:36:53.000'. Shorter input makes Substring throw.
    ''' </summary>
    Private Function CPFEDateTime(ByVal s As String) As DateTime
        'Konvertiert PFE Datum und Uhrzeit zur VB-Datetime
        Dim mon As Integer
        Dim tag As Integer
        Dim jahr As Integer
        mon = CInt(s.Substring(5, 2))
        tag = CInt(s.Substring(8, 2))
        jahr = CInt(s.Substring(0, 4))
        CPFEDateTime = DateSerial(jahr, mon, tag) & " " & s.Substring(11, 12)
    End Function

    ''' <summary>
    ''' Toggles the orange highlight of the selected entry by adding or removing its lines slot
    ''' number, so the highlight survives re-sorting and filtering until the next fresh load.
    ''' </summary>
    Private Sub ThisLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThisLineToolStripMenuItem.Click
        Dim i As Integer
        i = grid.SelectedRows(0).Index + vsb.Value
        If i > maxindex Then Exit Sub

        If Not arrtoggle.Contains(index(i)) Then
            arrtoggle.Add(index(i))
        Else
            arrtoggle.Remove(index(i))
        End If

        ShowFrame()
    End Sub

    ''' <summary>
    ''' Asks for the search text, offering the previous one, and starts searching after the selected
    ''' row; cancelling the input box returns an empty string, so ResumeSearch does nothing.
    ''' </summary>
    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        searchtext = LCase(InputBox("Enter Search String", "Search", searchtext))
        ResumeSearch()
    End Sub

    ''' <summary>
    ''' Searches forward from the entry after the selected row, wrapping from the last display
    ''' position to the first, in ID, source, category, computer, user and description. It stops at
    ''' the first hit and moves there with MoveToLine, or reports 'not found' after coming back
    ''' round to the selected position.
    ''' </summary>
    Private Sub ResumeSearch()
        Dim hit As Boolean
        Dim alles As String = ""
        Dim i As Integer
        Dim searchfrom As Integer
        Dim runaround As Integer

        hit = False
        runaround = 0
        If searchtext = "" Then Exit Sub
        ' With no entry shown there is nothing to search, and the loop below would never end.
        If maxindex = 0 Then MsgBox("not found") : Exit Sub
        searchfrom = grid.SelectedRows(0).Index + vsb.Value
        ' A selected blank row beyond the data counts as the last entry, so the search then starts
        ' at position 1.
        If searchfrom > maxindex Then searchfrom = maxindex
        ' Example: with 5 entries and position 4 selected, positions 5, 1, 2 and 3 are checked,
        ' and when i comes back to 4 the loop ends, so the selected entry is not examined unless
        ' it is the only one.
        i = searchfrom + 1  'startet ab aktueller linie

        If i > maxindex Then
            i = 1
        End If

        Do While Not hit And runaround = 0
            alles = lines(index(i)).iEventID & "|" & lines(index(i)).sEventSource & "|" & lines(index(i)).sCategory & "|" & lines(index(i)).sComputer & "|" & lines(index(i)).sUser & "|" & lines(index(i)).sDescription
            'toLowerCase (weil opt. CASE auszuschliessen ist)
            alles = LCase(alles)

            If alles.Contains(searchtext) Then
                hit = True
            Else
                i = i + 1
                If i > maxindex Then
                    i = 1
                End If
                If i = searchfrom Then
                    'komplett einmal durchgelaufen...
                    runaround = runaround + 1
                End If
            End If
        Loop

        If hit = False And runaround = 1 Then
            MsgBox("not found")
        End If

        If runaround = 0 And hit = True Then
            MoveToLine(i)
        End If


    End Sub

    ''' <summary>
    ''' Puts the found entry in the top row as far as the scroll bar allows and selects the row
    ''' that shows it.
    ''' </summary>
    Private Sub MoveToLine(ByVal i As Object)
        ' Example: a hit at position 1490 with Maximum 1500 and 30 rows sets the top to 1471 and
        ' selects row 1490 - 1471 = 19; an early hit such as 40 becomes the top row, row 0.
        vsb.Value = Minimum(i, vsb.Maximum - vsb.LargeChange + 1)
        grid.CurrentCell = grid.Rows(i - vsb.Value).Cells(0)
        ShowFrame()
    End Sub

    ''' <summary>
    ''' Parses with US rules when the text contains '/' and with German rules otherwise, so
    ''' '3/17/2010 9:36:53 AM' and '17.03.2010 09:36:53' give the same moment. A single space
    ''' returns a fixed date in 1900; other text that cannot be parsed throws, and the calling
    ''' loader's Catch turns that into a message.
    ''' </summary>
    Private Function DateConvert(ByVal s As String) As DateTime
        Dim sD As DateTime


        If s = " " Then
            Return DateValue("1.1.1900 00:00:00")                   'Fallback
        End If

        If s.Contains("/") Then
            ' Passing False as the second argument ignores the user's overrides of the regional
            ' settings, so parsing does not depend on how the machine's culture has been
            ' customized.
            sD = DateTime.Parse(s, New System.Globalization.CultureInfo("en-us", False))
        Else
            sD = DateTime.Parse(s, New System.Globalization.CultureInfo("de-de", False))
        End If


        Return sD
    End Function

End Class
