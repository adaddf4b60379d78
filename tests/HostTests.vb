' The start: the host signs the user in and hands the connection and the user to the module.
Imports MitaVo

Public Class HostTests
    Public Sub New()
        ResetDatabase()
    End Sub

    <Fact>
    Public Sub Start_SignsInAndPutsTheRecordsListOnTheWindow()
        Using frm As Form = Program.Start({Conn, "2", "operator"})
            Assert.Single(frm.Controls.OfType(Of ucRecordsList))
            Assert.Equal("operator", clsMitaVo.m_uc.m_UserInfo.chName)
            Assert.False(clsMitaVo.m_uc.m_UserInfo.bAccessToDRecordsList)
            Assert.Equal(Conn, clsMitaVo.g_strConnectionString)
        End Using
    End Sub

    <Fact>
    Public Sub Start_RefusesAWrongPassword()
        Assert.Throws(Of UnauthorizedAccessException)(Function() Program.Start({Conn, "1", "operator"}))
    End Sub
End Class
