''' <summary>
''' The rules the start and the connect rest on: the profile file beside the program and the power
''' states read from the projector's processing status.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ProfileFile_FindsModelsByCodeAndByIdentity()
        Dim prf As New ProfileManeger(AppDomain.CurrentDomain.BaseDirectory)
        ' Model1: base 255, id 18, type 0, year 8; index 0 is the built-in default.
        Assert.Equal(1, prf.GetProfileIndex2(255, 18, 0, 8))
        Assert.Equal(1, prf.GetProfileIndex((255UI << 16) + (18UI << 8)))
        Assert.True(prf.GetProfileIndex2(255, 18, 0, 9) < PJCOM_SUCCESS)
        Assert.True(prf.GetProfileIndex(0) < 0)
        Assert.Equal("HDMI", prf.ProfileSetting.Setting(1).InputTerm.Name(2))
        Assert.Equal(161, CInt(prf.ProfileSetting.Setting(1).InputTerm.Term(2)))
        Assert.False(prf.ProfileSetting.Setting(2).Func.SetFreezeSupported)
    End Sub

    <Fact>
    Public Sub ProjectorInfo_PowerStatesFollowTheProcessingStatus()
        Dim pj As New ProjectorInfo()
        For Each st As Byte In {0, 1, 2, 3, 4, 5, 6, 15, 16}
            pj.ProcessingStatus = st
            Assert.Equal(st >= 1 AndAlso st <= 4, pj.IsPowerOn)
            Assert.Equal(st = 5, pj.IsLampCooling)
            Assert.Equal(st = 15, pj.IsPowerSaving)
        Next
    End Sub

End Class
