Imports System.Threading
Imports CabineTRACK.DorreLio.TagStructure
Imports NorthernApex

Public Class TagLayoutTests

    Public Sub New()
        DorreLio128Factory.Register()
    End Sub

    <Fact>
    Public Sub ReadsEveryFieldOfTheLayout()
        Dim tag As DorreLio128 = DorreLio128.TryConvertTagHexToDorreLio128("D1011234567451234500071E0C0F0800")
        Assert.Equal(0, tag.FilterValue)
        Assert.Equal(Tag_Types.Console, tag.TagType)
        Assert.Equal("1234567", tag.JobNbr)
        Assert.Equal("E12345", tag.AssemblyPrefix & tag.AssemblySuffix)
        Assert.Equal("0007", tag.Component)
        Assert.Equal({30, 12, 15, 8}, {tag.HeightIN, tag.Height32nd, tag.WidthIN, tag.Width32nd})
    End Sub

    <Theory>
    <InlineData("D1011234567451234500071E0C0F08")>     ' too short
    <InlineData("D1011234567451234500071E0C0F0800AA")> ' too long
    <InlineData("D1011234567451234500071E0C0F08G0")>   ' not hex
    <InlineData("E2011234567451234500071E0C0F0800")>   ' not D1
    <InlineData("D10112345A7451234500071E0C0F0800")>   ' job number not decimal
    <InlineData("D1011234567311234500071E0C0F0800")>   ' assembly prefix not a letter
    <InlineData("D10112345674512B4500071E0C0F0800")>   ' assembly suffix not decimal
    <InlineData("D1011234567451234500A71E0C0F0800")>   ' component not decimal
    <InlineData("D1011234567451234500071E200F0800")>   ' height 32nds not below 32
    <InlineData("D1011234567451234500071E0C0F2000")>   ' width 32nds not below 32
    <InlineData("D1011234567451234500071E0C0F0801")>   ' not ending in 00
    Public Sub RejectsWhatIsNotTheLayout(hex As String)
        Assert.Null(DorreLio128.TryConvertTagHexToDorreLio128(hex))
    End Sub

End Class

Public Class TagManagerTests

    <Fact>
    Public Sub AnEpcIsNewOnceThenDuplicateUntilTheReportTimePasses()
        Dim manager As New TagManager(0, 60000, 300, 60000)
        Assert.Equal(TagManager.TagStatus.NewTag, manager.AddTag("A"))
        Assert.Equal(TagManager.TagStatus.DuplicateTag, manager.AddTag("A"))
        Assert.Equal(TagManager.TagStatus.NewTag, manager.AddTag("B"))
        Thread.Sleep(400)
        Assert.Equal(TagManager.TagStatus.NewTag, manager.AddTag("A"))
        Assert.Equal(TagManager.TagStatus.DuplicateTag, manager.AddTag("A"))
    End Sub

    <Fact>
    Public Sub TheSweepForgetsEpcsNotSeenAndClearForgetsAll()
        Dim manager As New TagManager(0, 300, 60000, 100)
        manager.AddTag("A")
        manager.AddTag("B")
        manager.Start()
        Try
            For i As Integer = 1 To 6
                Thread.Sleep(100)
                manager.AddTag("B")
            Next
            Assert.Equal(TagManager.TagStatus.NewTag, manager.AddTag("A"))
            Assert.Equal(TagManager.TagStatus.DuplicateTag, manager.AddTag("B"))
            manager.Clear()
            Assert.Equal(TagManager.TagStatus.NewTag, manager.AddTag("B"))
        Finally
            manager.Shutdown()
        End Try
    End Sub

End Class
