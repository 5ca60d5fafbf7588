Public Class clsSetupSage

    Private FileContents() As String
    Private LinetoSearchFor As String = "[SFWAddIns]"
    Private NewFile() As String

    Private Function CheckforAddinsSectionLine() As Boolean
        Dim ProgramFolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        FileContents = IO.File.ReadAllLines(ProgramFolderPath & "\Sage\Accounts\Sage.ini")
        Dim ReturnValue = False
        For Each line In FileContents
            ' Only an exact, case-sensitive whole-line match counts as the section header.
            If line = LinetoSearchFor Then ReturnValue = True
        Next
        Return ReturnValue
    End Function
    Public Sub Add3PrtyApp(DisplayName As String, PathofExecutable As String, IconName As String, ExeName As String, ModuleName As String)
        ' Addin1=Sage 200 Workflow,C:\Program Files\Sage\Sage 200 Workflow\,SWIcon.ico,SWMSSImport.exe,,MSSOleDB
        ' addin 2 = name ,path to exe = c:\.....,icon file name =bla.ico, exename = something.exe, , ModuleName = ....

        'Find wether there is a install of Sage Accounts
        Dim ProgramFolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        ' If there is no settings file, nothing is written.
        If IO.File.Exists(ProgramFolderPath & "\Sage\Accounts\Sage.ini") Then
            ' This call also loads FileContents, which both branches below read, so it must run
            ' first.
            If CheckforAddinsSectionLine() Then
                ' With 10 lines, this array has indices 0 to 11, and the new entry goes at index
                ' 10, or just before the section that follows the header, which moves down one.
                Dim UpdatedFile(FileContents.Length + 1) As String

                Dim Addinstring As String
                Dim Counter = 0
                Dim AddinlineFound = False
                ' The new entry's number is one more than the count of "Addin" lines under the
                ' header, up to the next section. For example, Addin1 and Addin2 give Addin3.
                Dim AddinNumbercntr = 1
                Dim NewLineIndex = -1
                For Each line In FileContents
                    If AddinlineFound AndAlso Left(line, 1) = "[" Then
                        ' The next section ends the add-in section: the new entry's place is kept
                        ' here, inside it.
                        AddinlineFound = False
                        NewLineIndex = Counter
                        Counter = Counter + 1
                    End If
                    If line = LinetoSearchFor Then AddinlineFound = True
                    If AddinlineFound AndAlso Left(line, 5) = "Addin" Then
                        AddinNumbercntr = AddinNumbercntr + 1
                    End If

                    UpdatedFile(Counter) = line
                    Counter = Counter + 1
                Next
                Addinstring = "Addin" & AddinNumbercntr & "="
                Dim NewLineToadd = Addinstring & DisplayName & "," & PathofExecutable & "," & IconName & "," & ExeName & ",," & ModuleName
                If NewLineIndex = -1 Then NewLineIndex = Counter
                UpdatedFile(NewLineIndex) = NewLineToadd
                IO.File.WriteAllLines(ProgramFolderPath & "\Sage\Accounts\Sage.ini", UpdatedFile)

            Else
                Dim NewLineToadd = "Addin1=" & DisplayName & "," & PathofExecutable & "," & IconName & "," & ExeName & ",," & ModuleName

                ReDim NewFile(FileContents.Length + 2)
                Dim Counter = 0
                For Each line In FileContents
                    NewFile(Counter) = line
                    Counter = Counter + 1
                Next
                ' With 10 lines, the header goes at index 11 and the entry at 12.
                NewFile(NewFile.Length - 2) = LinetoSearchFor
                NewFile(NewFile.Length - 1) = NewLineToadd
                IO.File.WriteAllLines(ProgramFolderPath & "\Sage\Accounts\Sage.ini", NewFile)
            End If
        End If


    End Sub

End Class
