<TestFixture>
Public Class UtilTests

    <Test>
    Public Sub Path_FixTrailingSeparator_LeavesExactlyOne()
        Assert.AreEqual("a/b/", Base.clsUtil.Path_FixTrailingSeparator("a/b//", "/"))
        Assert.AreEqual("a" & IO.Path.DirectorySeparatorChar, Base.clsUtil.Path_FixTrailingSeparator("a", ""))
    End Sub

End Class
