''' <summary>
''' Each test drives a shown Form1, its Load having run, on a small file that the test writes into
''' a folder whose name has a space.
''' </summary>
Public Class Form1Tests

    ' Line numbers:   0                1                        2               3               4         5             6       7             8            9            10
    Private Const Sample As String = "; a comment line" & vbLf & "OBJECT Tank ; the tank" & vbLf & "  dRAW = W3D" & vbLf & "    Model = A" & vbLf & "  End" & vbLf & "  Side = X" & vbLf & "End" & vbLf & "Stray = 1" & vbLf & "GameData" & vbLf & "  Max = 3" & vbLf & "End"

    ''' <summary>
    ''' Builds the fixture for every test: the folder name joins "ini viewer " with a Guid in "N"
    ''' format, so each call gets a fresh folder and the path always contains a space.
    ''' </summary>
    Private Shared Function LoadedForm(ByVal text As String) As Form1
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ini viewer " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, "test.ini")
        System.IO.File.WriteAllText(file, text)

        ' Show runs Form1's Load before the file is set, so Load always sees no file, and only the
        ' later Reload fills the tree.
        Dim form As New Form1
        form.Show()
        ' What MenuItem3_Click does once the open dialog has picked the file.
        GetType(Form1).GetField("Filename", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, file)
        ' The test for the Notepad button reads this path back to find the temporary folder and
        ' the expected argument.
        form.TextBox1.Text = file
        Reload(form)
        Return form
    End Function

    ''' <summary>
    ''' Invokes the private loader with no arguments. Calling it again rebuilds the tree from the
    ''' file using the form's current settings, such as Chk_Comments.
    ''' </summary>
    Private Shared Sub Reload(ByVal form As Form1)
        GetType(Form1).GetMethod("LoadINIFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
    End Sub

    ''' <summary>
    ''' Pairs each node's Tag, the file line index it came from, with its shown text. For example,
    ''' the header of Sample gives "1:OBJECT Tank". A node without a Tag gives a leading ":".
    ''' </summary>
    Private Shared Function Texts(ByVal nodes As TreeNodeCollection) As String()
        Return (From n As TreeNode In nodes Select CStr(n.Tag) & ":" & n.Text).ToArray()
    End Function

    <Fact>
    Public Sub LoadingMakesTopLevelNodesOfTheLinesOutsideBlocks()
        Using form As Form1 = LoadedForm(Sample)
            Assert.Equal({"1:OBJECT Tank", "7:Stray = 1", "8:GameData"}, Texts(form.TreeView1.Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub SelectingAHeaderHangsItsBlockUnderItOnce()
        Using form As Form1 = LoadedForm(Sample)
            Dim tank As TreeNode = form.TreeView1.Nodes(0)
            form.TreeView1.SelectedNode = tank
            Assert.Equal({"2:dRAW = W3D", "5:Side = X"}, Texts(tank.Nodes))
            Assert.Equal({"3:Model = A"}, Texts(tank.Nodes(0).Nodes))

            form.TreeView1.SelectedNode = form.TreeView1.Nodes(1)
            ' Selecting the header again after leaving it must not add its children a second time.
            form.TreeView1.SelectedNode = tank
            Assert.Equal(2, tank.Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingALineWhoseRangeMeetsAStrayEndKeepsWorking()
        Using form As Form1 = LoadedForm("Foo Bar" & vbLf & "  X = 1" & vbLf & "End" & vbLf & "GameData" & vbLf & "  MaxCameraHeight = 300" & vbLf & "End")
            ' This node gets no children, and the selection does not stop later selections from
            ' working.
            form.TreeView1.SelectedNode = form.TreeView1.Nodes(1)
            Assert.Equal(0, form.TreeView1.Nodes(1).Nodes.Count)

            form.TreeView1.SelectedNode = form.TreeView1.Nodes(2)
            ' The GameData block still expands to its single inner line, index 4.
            Assert.Equal({"4:MaxCameraHeight = 300"}, Texts(form.TreeView1.Nodes(2).Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub CommentsShowAfterAReloadWithTheBoxChecked()
        Using form As Form1 = LoadedForm(Sample)
            Assert.Equal("OBJECT Tank", form.TreeView1.Nodes(0).Text)

            ' Checking the box alone does not change the tree that is already built. The comment
            ' appears only after Reload rebuilds the nodes.
            form.Chk_Comments.Checked = True
            Reload(form)
            ' The comment is added straight after the trimmed text, starting at its ";".
            Assert.Equal({"1:OBJECT Tank; the tank", "7:Stray = 1", "8:GameData"}, Texts(form.TreeView1.Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub ParseLineCutsTheCommentAndTrimsAndCollapsesSpaces()
        Using form As Form1 = LoadedForm("")
            Dim l As String = Nothing
            Dim c As String = Nothing
            ' With Chk_Comments left unchecked, as after loading, the comment output comes back
            ' empty. The line is cut at ";", trimmed, and runs of spaces are reduced to one.
            form.ParseLine(l, c, "   A    B  =  1 ;  note ")
            Assert.Equal("A B = 1", l)
            Assert.Equal("", c)
        End Using
    End Sub

    <Fact>
    Public Sub NotepadButtonStartsNotepadWithTheLoadedFileForASelectedNode()
        Using form As Form1 = LoadedForm(Sample)
            Dim folder As String = Path.GetDirectoryName(form.TextBox1.Text)
            Dim record As String = Path.Combine(folder, "notepad.args")
            Dim notepad As String = Path.Combine(folder, "notepad.exe")
            ' It stays open, as Notepad does: Button1_Click activates it by its process id.
            File.WriteAllText(notepad, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & record & "'" & vbLf & "exec sleep 10" & vbLf)
            ' A shell script stands in for notepad. It appends its first argument to the record
            ' file and then sleeps, so the started process stays alive.
            Diagnostics.Process.Start("chmod", "+x """ & notepad & """").WaitForExit()
            Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
            ' Putting the folder first in PATH makes the start of "notepad" find this script.
            Environment.SetEnvironmentVariable("PATH", folder & ":" & oldPath)
            Try
                form.TreeView1.SelectedNode = Nothing
                form.Button1.PerformClick()

                form.TreeView1.SelectedNode = form.TreeView1.Nodes(0)
                form.Button1.PerformClick()
                Dim waited As Integer = 0
                ' The script runs on its own, so the test polls for the record file for up to 10
                ' seconds.
                Do While Not File.Exists(record) And waited < 10000
                    Threading.Thread.Sleep(100)
                    waited += 100
                Loop
                ' One line: the click without a selected node started nothing.
                Assert.Equal({form.TextBox1.Text}, File.ReadAllLines(record))
            Finally
                ' PATH is restored even when an assertion fails, so later tests are not affected.
                Environment.SetEnvironmentVariable("PATH", oldPath)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AboutMenuOpensForm2OverForm1AndOkClosesIt()
        Using form As Form1 = LoadedForm("")
            Dim shown As String = Nothing
            ' The menu opens the dialog modally, so this timer, running on the dialog's message
            ' loop, is what reads the label and presses OK.
            Dim closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        Dim about As Form2 = Application.OpenForms.OfType(Of Form2)().FirstOrDefault()
                                        ' The check on Owner makes sure the timer acts only on the
                                        ' dialog opened over this test's form.
                                        If about IsNot Nothing AndAlso about.Owner Is form Then
                                            closer.Stop()
                                            shown = about.Label1.Text
                                            about.Button1.PerformClick()
                                        End If
                                    End Sub
            closer.Start()
            form.MenuItem2.PerformClick()
            closer.Dispose()
            ' Form2 copies its owner's title into Label1 on Load, so the label must equal Form1's
            ' text.
            Assert.Equal(form.Text, shown)
        End Using
    End Sub

End Class
