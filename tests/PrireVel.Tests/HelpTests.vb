Imports System.IO

Public Class HelpTests
    ''' <summary>
    ''' Every topic the screens' help icons open is in C&amp;CHelp.chm beside the program. A CHM's
    ''' directory lists its files by path as plain text, so a byte search finds each topic.
    ''' </summary>
    <Fact>
    Public Sub EveryHelpTopicIsInTheCompiledHelpFile()
        Dim dir = Path.GetDirectoryName(New Uri(GetType(HelpTests).Assembly.CodeBase).LocalPath)
        Dim chm = System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(dir, "../../../../src/bin/Debug/C&CHelp.chm")))
        Assert.StartsWith("ITSF", chm)
        For Each topic In {"welcome", "weddetails", "list", "listinfo", "listnotes", "listfiles", "listreps",
                           "suppliers", "addsup", "supnotes", "supfiles", "supexp", "supreps",
                           "costs", "addcosts", "addpay", "costreps", "budget", "budreps",
                           "guests", "addguests", "guestnotes", "expguests", "guestreps",
                           "seat", "seatsetup", "seatnotes", "seatreps", "cal", "calprint", "rem", "addrem", "remreps"}
            Assert.Contains("/topic files/" & topic & ".htm", chm)
        Next
    End Sub
End Class
