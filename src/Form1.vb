' Browses a block-structured INI text file as a tree and can open the file in Notepad at a chosen
' line. LoadINIFile reads every line into Lines. PopulateFirstLevel then adds one root node for
' each line read while no block is open, and tags each node with its zero-based line index. A line
' opens a block when its first word, appended to the stack of open block words, matches an entry
' in GrowArray; a line whose first word is End closes one. Selecting a childless root node makes
' DoProgressiveLoad replay the same rules over that node's line range and hang the block's
' contents beneath it. GrowArray must already be filled by InitKeywords, which Form1_Load runs,
' before any file is loaded.
Option Explicit On

Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Public Class Form1
    Inherits System.Windows.Forms.Form

    '====================================================================================================
#Region "globals"

    ''' <summary>
    ''' Classifies a parsed line: growing opens a block, shrinking closes one, and keeping is any
    ''' other line. Unknown is only the starting value before the classification settles.
    ''' </summary>
    Enum Typenum As Integer
        growing = 1
        keeping = 2
        shrinking = 3
        unknown = 4
    End Enum

    ''' <summary>
    ''' Path of the file last chosen in the open dialog; LoadINIFile opens it twice.
    ''' </summary>
    Private Filename As String
    ''' <summary>
    ''' One entry per file line, indexed from zero; tree node tags hold indexes into this array.
    ''' </summary>
    Private Lines() As String
    ''' <summary>
    ''' Counts lines during the first read, then serves as the write index for the second read,
    ''' ending equal to the number of lines.
    ''' </summary>
    Private LineCounter As Long

    ''' <summary>
    ''' True while LoadINIFile runs, so TreeView1_AfterSelect ignores selection changes raised as
    ''' the tree is rebuilt.
    ''' </summary>
    Private IsLoading As Boolean = False
    ''' <summary>
    ''' Lower-cased keyword paths filled by InitKeywords; PopulateFirstLevel and DoProgressiveLoad
    ''' compare each line's path against these entries.
    ''' </summary>
    Private GrowArray() As String

#End Region

#Region " Windows-Formular-Designer-Unterstützungscode "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows-Formular-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu

    End Sub

#End Region

    '====================================================================================================
#Region "INI-File Parsing and loading"

    ''' <summary>
    ''' End terminates the application at once.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        End

    End Sub


    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        ' The tree is rebuilt only when the user confirms a file; cancelling keeps the current
        ' path, lines and tree.
        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Me.Filename = Me.OpenFileDialog1.FileName
            ' Button1_Click later passes this text box's contents to Notepad as the path.
            Me.TextBox1.Text = Me.Filename

            Call Me.LoadINIFile()

        End If

    End Sub

    ''' <summary>
    ''' Reads the file in two passes: the first counts lines so Lines can be sized exactly, and the
    ''' second fills it. It then builds the root level of the tree.
    ''' </summary>
    Private Sub LoadINIFile()

        Dim fileLine As String

        Me.IsLoading = True

        Me.LineCounter = 0

        ' Finally closes the reader and ends IsLoading also when a read fails, so later
        ' selections are not ignored.
        Dim f As System.IO.TextReader = Nothing
        Try
            f = System.IO.File.OpenText(Me.Filename)
            Do
                ' The first pass only counts; the text read here is discarded.
                fileLine = f.ReadLine
                If fileLine Is Nothing Then
                    Exit Do
                End If

                Me.LineCounter += 1
            Loop

            f.Close()


            ' For a 3-line file LineCounter is 3, so Lines gets indexes 0 to 2. An empty file
            ' gives an upper bound of -1, so the later loops over Lines run zero times.
            ReDim Me.Lines(0 To Me.LineCounter - 1)

            f = System.IO.File.OpenText(Me.Filename)
            fileLine = f.ReadLine()
            ' Reset so the counter now acts as the next index to write.
            Me.LineCounter = 0
            Do While Not (fileLine Is Nothing)

                Me.Lines(Me.LineCounter) = fileLine
                Me.LineCounter += 1

                fileLine = f.ReadLine()

            Loop

            f.Close()

            ' Called inside the Try so IsLoading is still True while nodes are cleared and added.
            Call Me.PopulateFirstLevel()
        Finally
            If f IsNot Nothing Then f.Close()
            Me.IsLoading = False
        End Try

    End Sub

#End Region

    '====================================================================================================
#Region "INI-File Interpretation"

    ''' <summary>
    ''' Builds GrowArray from the block paths below. Each path lists nested block words from outer
    ''' to inner, each wrapped in semicolons, so ;Object;;Draw; is a Draw line directly inside an
    ''' Object block. Entries are lower-cased on copy because the lookup compares lower-cased text.
    ''' </summary>
    Sub InitKeywords()

        Dim keys As New Collection

        keys.Add(";mustgrow;")
        keys.Add(";MappedImage;")
        keys.Add(";AIData;")
        keys.Add(";Animation;")
        keys.Add(";Armor;")
        keys.Add(";AudioSettings;")
        keys.Add(";Campaign;")
        keys.Add(";Campaign;;Mission;")
        keys.Add(";CommandButton;")
        keys.Add(";CommandMap;")
        keys.Add(";CommandSet;")
        keys.Add(";ControlBarResizer;")
        keys.Add(";ControlBarScheme;")
        keys.Add(";ControlBarScheme;;ImagePart;")
        keys.Add(";CrateData;")
        keys.Add(";Object;")
        keys.Add(";Object;;Draw;")
        keys.Add(";Object;;Draw;;DefaultConditionState;")
        keys.Add(";Object;;Behavior;")
        keys.Add(";Credits;")
        keys.Add(";DamageFX;")
        keys.Add(";DrawGroupInfo;")
        keys.Add(";EvaEvent;")
        keys.Add(";EvaEvent;;SideSounds;")
        keys.Add(";FXList;")
        keys.Add(";FXList;;ParticleSystem;")
        keys.Add(";FXList;;Sound;")
        keys.Add(";FXList;;LightPulse;")
        keys.Add(";FXList;;ViewShake;")
        keys.Add(";FXList;;TerrainScorch;")
        keys.Add(";FXList;;Tracer;")
        keys.Add(";FXList;;FXListAtBonePos;")
        keys.Add(";GameData;")
        keys.Add(";StaticGameLOD;")
        keys.Add(";DynamicGameLOD;")
        keys.Add(";InGameUI;")
        keys.Add(";InGameUI;;SpyDroneRadiusCursor;")
        keys.Add(";InGameUI;;AttackScatterAreaRadiusCursor;")
        keys.Add(";InGameUI;;SuperweaponScatterAreaRadiusCursor;")
        keys.Add(";InGameUI;;AttackDamageAreaRadiusCursor;")
        keys.Add(";InGameUI;;AttackContinueAreaRadiusCursor;")
        keys.Add(";InGameUI;;GuardAreaRadiusCursor;")
        keys.Add(";InGameUI;;EmergencyRepairRadiusCursor;")
        keys.Add(";InGameUI;;FriendlySpecialPowerRadiusCursor;")
        keys.Add(";InGameUI;;OffensiveSpecialPowerRadiusCursor;")
        keys.Add(";InGameUI;;ParticleCannonRadiusCursor;")
        keys.Add(";InGameUI;;A10StrikeRadiusCursor;")
        keys.Add(";InGameUI;;CarpetBombRadiusCursor;")
        keys.Add(";InGameUI;;DaisyCutterRadiusCursor;")
        keys.Add(";InGameUI;;ParadropRadiusCursor;")
        keys.Add(";InGameUI;;SpySatelliteRadiusCursor;")
        keys.Add(";InGameUI;;NuclearMissileRadiusCursor;")
        keys.Add(";InGameUI;;EMPPulseRadiusCursor;")
        keys.Add(";InGameUI;;ArtilleryRadiusCursor;")
        keys.Add(";InGameUI;;NapalmStrikeRadiusCursor;")
        keys.Add(";InGameUI;;ClusterMinesRadiusCursor;")
        keys.Add(";InGameUI;;ScudStormRadiusCursor;")
        keys.Add(";InGameUI;;AnthraxBombRadiusCursor;")
        keys.Add(";InGameUI;;AmbushRadiusCursor;")
        keys.Add(";InGameUI;;RadarRadiusCursor;")
        keys.Add(";Locomotor;")
        keys.Add(";MiscAudio;")
        keys.Add(";Mouse;")
        keys.Add(";MouseCursor;")
        keys.Add(";OnlineChatColors;")
        keys.Add(";MultiplayerSettings;")
        keys.Add(";MultiplayerColor;")
        keys.Add(";ParticleSystem;")
        keys.Add(";MusicTrack;")
        keys.Add(";ObjectCreationList;")
        keys.Add(";ObjectCreationList;;CreateDebris;")
        keys.Add(";ObjectCreationList;;CreateObject;")
        keys.Add(";ObjectCreationList;;ApplyRandomForce;")
        keys.Add(";ObjectCreationList;;DeliverPayload;")
        keys.Add(";ObjectCreationList;;DeliverPayload;;DeliveryDecal;")
        keys.Add(";ObjectCreationList;;FireWeapon;")
        keys.Add(";ObjectCreationList;;Attack;")
        keys.Add(";ObjectCreationList;;Attack;;DeliveryDecal;")
        keys.Add(";PlayerTemplate;")
        keys.Add(";Rank;")
        keys.Add(";Road;")
        keys.Add(";Bridge;")
        keys.Add(";Science;")
        keys.Add(";ShellMenuScheme;")
        keys.Add(";AudioEvent;")
        keys.Add(";SpecialPower;")
        keys.Add(";DialogEvent;")
        keys.Add(";Terrain;")
        keys.Add(";Upgrade;")
        keys.Add(";Video;")
        keys.Add(";WaterSet;")
        keys.Add(";WaterTransparency;")
        keys.Add(";Weapon;")
        keys.Add(";WebpageURL;")
        keys.Add(";WindowTransition;")
        keys.Add(";WindowTransition;;Window;")
        keys.Add(";Object;")
        keys.Add(";Object;;Draw;")
        keys.Add(";Object;;Draw;;ConditionState;")
        keys.Add(";Object;;Draw;;TransitionState;")
        keys.Add(";Object;;Draw;;DefaultConditionState;")
        keys.Add(";Object;;Draw;;AliasConditionState;")
        keys.Add(";Object;;ArmorSet;")
        keys.Add(";Object;;WeaponSet;")
        keys.Add(";Object;;Body;")
        keys.Add(";Object;;Behavior;")
        keys.Add(";Object;;Behavior;;Turret;")
        keys.Add(";Object;;Behavior;;AltTurret;")
        keys.Add(";Object;;Behavior;;GridDecalTemplate;")
        keys.Add(";Object;;Behavior;;DeliveryDecal;")
        keys.Add(";Object;;Prerequisites;")
        keys.Add(";Object;;UnitSpecificSounds;")
        keys.Add(";Object;;UnitSpecificFX;")
        keys.Add(";Object;;DeathTypes;")
        keys.Add(";ObjectReskin;")
        keys.Add(";ObjectReskin;;Draw;")
        keys.Add(";ObjectReskin;;Draw;;DefaultConditionState;")
        keys.Add(";ObjectReskin;;Draw;;ConditionState;")
        keys.Add(";ObjectReskin;;Draw;;TransitionState;")
        keys.Add(";Object;;ClientUpdate;")

        'do collection to Grow...array translation
        ReDim Me.GrowArray(0 To keys.Count - 1)

        Dim i As Integer
        For i = 0 To keys.Count - 1
            ' The Collection is one-based, so item i + 1 goes to array slot i.
            Me.GrowArray(i) = LCase(keys(i + 1))
        Next

    End Sub


    ''' <summary>
    ''' Splits a raw line into content l and comment c. The comment starts at the first semicolon
    ''' and keeps it, but is returned only when Chk_Comments is checked; otherwise c stays empty.
    ''' The content is cut at that semicolon either way, so no word reaching the keyword lookup can
    ''' contain a semicolon.
    ''' </summary>
    Sub ParseLine(ByRef l As String, ByRef c As String, ByVal data As String)
        '---------------------------------------------------------------------------------------
        ' Aufgabe: Loest die Zeile 'data' in Inhalt 'l' und Kommentar 'c' auf.
        '          Dabei wird auch ueberfluessiger Leerraum in 'l' geloescht.
        '---------------------------------------------------------------------------------------

        '---------------------------------------------------------------------------------------
        'Zeilen gliedern in Inhalt und Kommentar
        '---------------------------------------------------------------------------------------
        Dim position As Integer     'Position des ";"-Beginns des Kommentars in der Zeile.
        ' Both outputs are reset first because callers pass the same variables for every line.
        l = ""    'l: Inhalt
        c = ""    'c: Kommentar

        'Position des ";"-Beginns des Kommentars in der Zeile
        position = data.IndexOf(";")

        'Wenn es in der Zeile ein ";" gibt (= ein Kommentar beginnt)
        'und soll Kommentare ausgegeben werden
        If position >= 0 And Chk_Comments.Checked Then
            'Kommentar der Zeile in 'c' bereitstellen
            c = Microsoft.VisualBasic.Strings.Right(data, data.Length - position)
        End If

        'Zeile in 'l' bereitstellen und den Kommentar aus der Zeile loeschen
        If position >= 0 Then
            l = Microsoft.VisualBasic.Strings.Left(data, position)
        Else
            l = data
        End If

        '---------------------------------------------------------------------------------------
        'Zeileninhalt trimmen
        '---------------------------------------------------------------------------------------
        'Alle aussen stehenden Leerzeichen loeschen.
        l = Trim(l)

        'Doppelte innere Leerzeichen loeschen.
        Do While (InStr(l, "  ") > 0)
            ' One pass turns three spaces into two, so the loop repeats until no double space
            ' remains: "Armor   =  X" becomes "Armor = X". Only spaces are collapsed, so a tab
            ' stays inside whatever word Split later yields.
            l = Replace(l, "  ", " ")
        Loop
    End Sub

    ''' <summary>
    ''' Rebuilds TreeView1 with one root node for each line read while no block is open, including
    ''' each block's header line, and tags each node with its index in Lines. Lines inside blocks
    ''' only move the keys stack here; DoProgressiveLoad adds them when a root node is selected.
    ''' </summary>
    Sub PopulateFirstLevel()
        Dim Comment As String
        Dim Line As String
        Dim i As Integer
        Dim lineNumber As Long

        Dim span As Collection
        Dim keys As Collection

        Dim firstblocknode As System.Windows.Forms.TreeNode

        ' span gets one entry per opened block and is popped together with keys; only keys decides
        ' the depth here.
        span = New Collection 'maybe we need to persist the numeric value
        keys = New Collection

        Me.TreeView1.Nodes.Clear()

        For lineNumber = LBound(Lines) To UBound(Lines)

            ' Comment is empty unless Chk_Comments is checked, so node text carries the comment
            ' only then.
            Me.ParseLine(Line, Comment, Me.Lines(lineNumber))

            ' Blank and comment-only lines are skipped entirely: they get no node and never change
            ' the block depth.
            If Line <> "" Then

                Dim dat As Object
                dat = Split(Line, " ")
                Dim typ As Typenum = Typenum.unknown

                '---------------------------------------------------------------------------------------
                'Make keyword out of datum(level) by merging with keyword-stack ;Chall;Header;Player;
                '---------------------------------------------------------------------------------------
                Dim deepest As String = ""
                ' Example: inside Object then Draw, keys holds object and draw. A line starting
                ' DefaultConditionState then gives ;object;;draw;;defaultconditionstate;, which
                ' matches GrowArray and opens another block.
                For i = 1 To keys.Count
                    deepest = deepest & ";" & LCase(keys.Item(i)) & ";"
                Next

                deepest = deepest & ";" & LCase(dat(0)) & ";"

                '---------------------------------------------------------------------------------------
                'compare deepest string to array Me.Grow... and get Grow or Shrink on match
                '---------------------------------------------------------------------------------------
                For i = LBound(Me.GrowArray) To UBound(Me.GrowArray)
                    If deepest = (Me.GrowArray(i)) Then
                        typ = Typenum.growing
                        Exit For
                    End If
                Next

                ' End overrides a GrowArray match, and any other unmatched line becomes keeping.
                If LCase(dat(0)) = "end" Then typ = Typenum.shrinking

                If typ = Typenum.unknown Then typ = Typenum.keeping


                '---------------------------------------------------------------------------------------
                '  treeview output code
                '---------------------------------------------------------------------------------------
                If typ <> Typenum.shrinking Then
                    ' At depth zero this is either a keeping line outside any block or the header
                    ' of a new block. The node is added before the header is pushed onto keys, so
                    ' the header appears at the root.
                    If keys.Count = 0 Then
                        firstblocknode = Me.TreeView1.Nodes.Add(Line & Comment)
                        ' The tag is the zero-based line index. It later starts this node's range
                        ' and ends the previous root node's range.
                        firstblocknode.Tag = lineNumber

                    End If
                End If

                ' From here on, a run-time error in this procedure continues with the next
                ' statement instead of being raised.
                On Error Resume Next
                '---------------------------------------------------------------------------------------
                'what to do if block grows/shrinks
                '---------------------------------------------------------------------------------------
                If typ = Typenum.growing Then

                    ' Pushed in step with keys, so both stacks hold the same count.
                    span.Add("Key_" & CStr(lineNumber))
                    keys.Add(LCase(dat(0)))


                ElseIf typ = Typenum.shrinking Then
                    ' An End with no open block leaves both stacks empty rather than failing.
                    If span.Count > 0 Then
                        span.Remove(span.Count)
                    End If

                    If keys.Count > 0 Then
                        keys.Remove(keys.Count)
                    End If

                End If
            End If
        Next
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GrowArray must be filled before a file is loaded, since the classification loops index
        ' it; Load runs before the menu can be used.
        Me.InitKeywords()

    End Sub


#End Region

    '====================================================================================================
#Region "treeview"

    ''' <summary>
    ''' Loads a root node's block contents when it is first selected. Nodes that already have
    ''' children, and nodes below the root, are ignored, so each root is filled at most once.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        If Me.IsLoading Then
            Return
        End If

        If e.Node.GetNodeCount(True) > 0 Then
            'we have subnodes, read only the subtree in due course
            Return
        End If

        If e.Node.Parent IsNot Nothing Then
            'subtree nodes don't trigger action
            Return
        End If

        Dim StopIndex As Long

        If e.Node.NextNode Is Nothing Then
            StopIndex = UBound(Me.Lines)
        Else
            StopIndex = CType(e.Node.NextNode.Tag, Long)
        End If

        Me.DoProgressiveLoad(e.Node, CType(e.Node.Tag, Long), StopIndex)


    End Sub

    ''' <summary>
    ''' Replays the block rules over Lines(StartIndex) to Lines(StopIndex) inclusive, starting with
    ''' no open block. Every non-End line found inside a block is added as a child of the node for
    ''' its innermost open block. Here span holds TreeNode handles rather than line keys, so each
    ''' new child is attached to the node that handle points to.
    ''' </summary>
    Private Sub DoProgressiveLoad(ByVal PNode As System.Windows.Forms.TreeNode, ByVal StartIndex As Long, ByVal StopIndex As Long)

        Dim Comment, Line As String
        Dim i As Integer
        Dim lineNumber As Long

        Dim span As Collection
        Dim keys As Collection

        Dim childnode As System.Windows.Forms.TreeNode

        span = New Collection
        keys = New Collection

        ' Placeholder so childnode is never Nothing before the first child is created.
        childnode = New System.Windows.Forms.TreeNode

        ' StartIndex is the selected root's own line, so a block header there opens the first
        ' level.
        For lineNumber = StartIndex To StopIndex

            'loest die Zeile in Inhalt 'Line' und Kommentar 'Comment' auf
            Me.ParseLine(Line, Comment, Me.Lines(lineNumber))

            If Line <> "" Then

                'splittet am Leerzeichen
                Dim dat
                dat = Split(Line, " ")
                Dim typ As Typenum = Typenum.unknown

                '---------------------------------------------------------------------------------------
                'Make keyword out of datum(level) by merging with keyword-stack ;Chall;Header;Player;
                '---------------------------------------------------------------------------------------
                Dim deepest As String = ""
                ' Bounded by span.Count instead of keys.Count; both stacks are pushed and popped
                ' together, so the counts match.
                For i = 1 To span.Count
                    deepest = deepest & ";" & LCase(keys.Item(i)) & ";"
                Next

                deepest = deepest & ";" & LCase(dat(0)) & ";"

                '---------------------------------------------------------------------------------------
                'compare deepest string to array Me.Grow... and get Grow or Shrink on match
                '---------------------------------------------------------------------------------------
                For i = LBound(Me.GrowArray) To UBound(Me.GrowArray)
                    If deepest = (Me.GrowArray(i)) Then
                        typ = Typenum.growing
                        Exit For
                    End If
                Next


                ' As in PopulateFirstLevel, End overrides a GrowArray match.
                If LCase(dat(0)) = "end" Then typ = Typenum.shrinking

                If typ = Typenum.unknown Then typ = Typenum.keeping


                '---------------------------------------------------------------------------------------
                '  treeview output code
                '---------------------------------------------------------------------------------------
                If typ <> Typenum.shrinking Then
                    ' Lines read while no block is open, such as the selected header itself, add
                    ' no node.
                    If span.Count <> 0 Then
                        childnode = New System.Windows.Forms.TreeNode
                        Dim parentnode As System.Windows.Forms.TreeNode
                        ' Turns the innermost open block's handle back into its TreeNode; this
                        ' requires that node to already be in TreeView1.
                        parentnode = System.Windows.Forms.TreeNode.FromHandle(Me.TreeView1, CType(span.Item(span.Count), IntPtr))
                        childnode.Text = Line & Comment
                        childnode.Tag = lineNumber
                        parentnode.Nodes.Add(childnode)
                    End If
                End If

                '---------------------------------------------------------------------------------------
                'what to do if block grows/shrinks
                '---------------------------------------------------------------------------------------

                If typ = Typenum.growing Then

                    If span.Count = 0 Then
                        span.Add(PNode.Handle)
                    Else
                        ' childnode was added to its parent above, before its handle is
                        ' pushed here. That order lets FromHandle find it later when its children
                        ' are added. The first block opened (the header at StartIndex) pushes PNode
                        ' instead, so nested lines hang under the node that was selected.
                        span.Add(childnode.Handle)
                    End If

                    keys.Add(LCase(dat(0)))

                ElseIf typ = Typenum.shrinking Then
                    ' As in PopulateFirstLevel, a stray "End" at depth 0 leaves the stacks empty.
                    If span.Count > 0 Then
                        span.Remove(span.Count)
                        keys.Remove(keys.Count)
                    End If

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Opens the loaded file in Notepad and moves the caret to the selected node's line through
    ''' Notepad's Go To dialog.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Me.TreeView1.SelectedNode Is Nothing Then
            Return
        End If

        Dim LineP As Long
        Dim Node As System.Windows.Forms.TreeNode = Me.TreeView1.SelectedNode
        LineP = CType(Node.Tag, Long)
        LineP = LineP + 1

        Dim ProcessId As Integer
        ' The path is quoted so a path containing spaces stays one argument.
        ProcessId = Shell("notepad.exe """ & Me.TextBox1.Text & """", AppWinStyle.NormalFocus)
        ' Shell returns at once, so this waits until Notepad's window takes input.
        System.Diagnostics.Process.GetProcessById(ProcessId).WaitForInputIdle()
        ' Brings Notepad to the front so the keystrokes below reach it rather than this form.
        AppActivate(ProcessId)
        ' Ctrl+G opens Go To, the number fills its box and Enter confirms; these keystrokes rely
        ' on Notepad having the focus.
        System.Windows.Forms.SendKeys.Send("^g")
        System.Windows.Forms.SendKeys.Send(CStr(LineP))
        System.Windows.Forms.SendKeys.Send("{ENTER}")

    End Sub


#End Region

    '====================================================================================================
#Region "menu"

    ''' <summary>
    ''' Shows Form2 modally, owned by this form, and returns once it closes.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim Form2 As New Form2
        Form2.ShowDialog(Me)
    End Sub


#End Region

    '====================================================================================================

End Class
