Imports System.IO
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh program folder for a test: su.dat made from the shipped schema (the build's
''' 数据备份/su.dll), no se.dat, and the main module pointed at it the way MDI's start does.
''' </summary>
Module TestApp
    Function NewAppFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ixvizo-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "数据备份"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "数据备份", "su.dll"), Path.Combine(dir, "su.dat"))
        main.AppPath = dir
        main.DataTpye = "AccEss"
        main.WdowsFrm = True
        main.seINIFile = dir & "\se.dat"
        main.DBckFolder = dir & "\数据备份"
        main.DFPath = dir & "\su.dat"
        main.ConnOpen()
        Return dir
    End Function
End Module
