Imports LegacyIni

Public Class IniFileTests

    <Fact>
    Public Sub WritesValueAndReadsItBackAndAbsentKeyGivesDefault()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".ini")
        Try
            IniFileApi.WriteIni(path, "导出设置", "导出路径", "D:\备份")
            IniFileApi.WriteIni(path, "打印", "纸宽", "58")
            IniFileApi.WriteIni(path, "导出设置", "导出路径", "E:\备份")
            Assert.Equal("E:\备份", IniFileApi.GetIni(path, "导出设置", "导出路径", ""))
            Assert.Equal("58", IniFileApi.GetIni(path, "打印", "纸宽", ""))
            Assert.Equal("无", IniFileApi.GetIni(path, "导出设置", "最低价优先", "无"))
            Assert.Equal("无", IniFileApi.GetIni(path & ".absent", "打印", "纸宽", "无"))
            ' A hidden file name leaves the program's folder as the path: the write fails with 0.
            Assert.Equal(0L, IniFileApi.WriteIni(IO.Path.GetTempPath(), "打印", "纸宽", "58"))
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

End Class
