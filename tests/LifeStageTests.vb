Imports Calvedor

<TestFixture>
Public Class LifeStageTests
    <Test>
    Public Sub TwelveStagesFollowTheStemAroundTheBranches()
        ' These are four fixed stem–branch pairs, each checked against the one-character stage
        ' text that GetLifeStage returns.
        Assert.AreEqual("长", LifeStageCalculator.GetLifeStage("甲", "亥"))
        Assert.AreEqual("帝", LifeStageCalculator.GetLifeStage("丙", "午"))
        Assert.AreEqual("临", LifeStageCalculator.GetLifeStage("庚", "申"))
        Assert.AreEqual("墓", LifeStageCalculator.GetLifeStage("壬", "辰"))
    End Sub
End Class
