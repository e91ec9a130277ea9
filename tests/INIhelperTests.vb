Imports System.Text
Imports PlaylistManager

''' <summary>The rules of the INI file that loadINI, formSettings and Form1_FormClosing rely on.</summary>
Public Class INIhelperTests
    ''' <summary>
    ''' Path of the temporary INI file each test works on; SetUp makes a fresh one and TearDown
    ''' deletes it.
    ''' </summary>
    Private file As String

    <SetUp> Public Sub NewFile()
        file = Path.GetTempFileName
        ' The fixture has a comment line, a [Layout] section whose key has spaces around "=", a
        ' blank line closing that section, and an [other] section, so reads must trim and writes
        ' must find where a section ends.
        IO.File.WriteAllText(file, "; settings" & vbLf & "[Layout]" & vbLf & "Height = 400" & vbLf & vbLf & "[other]" & vbLf & "filetype=.wpl" & vbLf)
    End Sub

    <TearDown> Public Sub DeleteFile()
        IO.File.Delete(file)
    End Sub

    <Test> Public Sub ReadGivesTheValueIgnoringCaseOrTheDefaultCutToTheBuffer()
        Dim buffer As New StringBuilder("old value")

        ' "layout" and "HEIGHT" still find "[Layout]" and "Height" because FindKey compares
        ' ignoring case; the text after "=" is trimmed to "400", so the length returned is 3.
        Assert.AreEqual(3, INIhelper.GetPrivateProfileString("layout", "HEIGHT", "", buffer, 255, file))
        Assert.AreEqual("400", buffer.ToString)
        ' The cases are a missing key, a missing section and a missing file; each must give the
        ' default, and the buffer's old text must be replaced, not appended to.
        For Each missing As String() In {({"layout", "width", file}), ({"none", "height", file}), ({"layout", "height", file & ".gone"})}
            INIhelper.GetPrivateProfileString(missing(0), missing(1), "dflt", buffer, 255, missing(2))
            Assert.AreEqual("dflt", buffer.ToString)
        Next
        ' With nSize 3 only nSize - 1 = 2 characters are kept, so ".wpl" becomes ".w" and 2 is
        ' returned.
        Assert.AreEqual(2, INIhelper.GetPrivateProfileString("other", "filetype", "", buffer, 3, file))
        Assert.AreEqual(".w", buffer.ToString)
    End Sub

    <Test> Public Sub WriteReplacesOrAddsAndLeavesTheRest()
        ' Traced against the expected lines: the matched line is rewritten with the key as passed,
        ' so "Height = 400" becomes "height=500"; width goes after Layout's last non-blank line,
        ' ahead of the blank one; [player] is new, so it is appended with "musicPlayer=".
        INIhelper.WritePrivateProfileString("LAYOUT", "height", "500", file)
        INIhelper.WritePrivateProfileString("layout", "width", "700", file)
        INIhelper.WritePrivateProfileString("player", "musicPlayer", "", file)
        ' The .new file must not exist, so the write starts from no lines and produces only the
        ' section header and the key.
        IO.File.Delete(file & ".new")
        INIhelper.WritePrivateProfileString("other", "topmost", "True", file & ".new")

        CollectionAssert.AreEqual({"; settings", "[Layout]", "height=500", "width=700", "", "[other]", "filetype=.wpl", "[player]", "musicPlayer="}, IO.File.ReadAllLines(file))
        CollectionAssert.AreEqual({"[other]", "topmost=True"}, IO.File.ReadAllLines(file & ".new"))
        IO.File.Delete(file & ".new")
    End Sub
End Class
