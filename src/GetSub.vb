''' <summary>
''' Reports details about the code that calls it, taken from a stack trace built with file
''' information, and appends timestamped messages to one log file per day. Name, Line and Name2 read
''' frame 1, which is the method that called them. FName reads frame 2, one level further up. File
''' names and line numbers come from debug symbols: when symbols are missing, GetFileName gives
''' Nothing and the line is 0.
''' </summary>
Public Class GetSub

    Public Shared Function Name() As String
        Dim currentMethodFullName As String
        Dim currentFileName As String
        ' Frame 0 is Name itself and frame 1 is its caller, so the result reads like
        ' "Namespace.Class MethodName".
        Dim t As New StackTrace(True)
        Dim mStackFrame As StackFrame = t.GetFrame(1)
        Dim currentMethodName As String = mStackFrame.GetMethod.Name 'the Name of current Method
        Dim currentMethodClassFullName As String = mStackFrame.GetMethod.ReflectedType.FullName ' the full name of current Class
        currentFileName = mStackFrame.GetFileName       '获取源文件名称 The name of the file that contains this code. 
        Dim number As Integer = mStackFrame.GetFileLineNumber      '获取行号 The line number in the file.
        currentMethodFullName = currentMethodClassFullName + " " + currentMethodName
        Name = currentMethodFullName
    End Function


    Public Shared Function Name2() As String
        Dim previousMethodName As String
        Dim previousMethodFullName As String
        Dim currentFileName As String
        Dim previousFileName As String
        Dim t As New StackTrace(True)
        Dim MyStackFrame As StackFrame = t.GetFrame(0)
        Dim mStackFrame As StackFrame = t.GetFrame(1)
        ' The line number, file and method name reported all come from frame 1, the method that
        ' called Name2.
        Dim m1StackFrame As StackFrame = t.GetFrame(1)
        Dim currentMethodName As String = MyStackFrame.GetMethod.Name
        Dim currentMethodClassFullName As String = MyStackFrame.GetMethod.ReflectedType.FullName
        currentFileName = MyStackFrame.GetFileName
        Dim number As Integer = MyStackFrame.GetFileLineNumber()


        previousMethodName = mStackFrame.GetMethod.Name
        previousMethodFullName = mStackFrame.GetMethod.ReflectedType.FullName
        previousFileName = mStackFrame.GetFileName
        Dim number2 As Integer = m1StackFrame.GetFileLineNumber()
        ' The caller's file, class, method, "行" and line come first, followed by the same four
        ' parts for Name2 itself, taken from frame 0.
        Name2 = previousFileName + " " + previousMethodFullName + " " + previousMethodName + " " + "行" + " " + CStr(number2) + " " + currentFileName + " " + currentMethodClassFullName + " " + currentMethodName + " " + "行" + " " + CStr(number)
    End Function

    Public Shared Function Line() As Integer
        Dim lineNum As Integer
        ' The line returned belongs to the statement in the calling method, which is frame 1.
        Dim t As New StackTrace(True)
        Dim mStackFrame As StackFrame = t.GetFrame(1)
        lineNum = mStackFrame.GetFileLineNumber
        Line = lineNum
    End Function

    '写 日记 对应文件名
    Public Shared Function FName() As String
        Dim currentMethodFullName As String
        Dim previousMethodName As String
        Dim previousMethodFullName As String
        Dim currentFileName As String
        Dim previousFileName As String
        Dim position As Integer
        Dim t As New StackTrace(True)
        Dim MyStackFrame As StackFrame = t.GetFrame(0)
        ' Frame 2 is the caller of whichever method called FName. Only that frame's class name is
        ' returned, after the trimming below.
        Dim mStackFrame As StackFrame = t.GetFrame(2)
        Dim currentMethodName As String = MyStackFrame.GetMethod.Name
        Dim currentMethodClassFullName As String = MyStackFrame.GetMethod.ReflectedType.FullName
        currentFileName = MyStackFrame.GetFileName
        previousMethodName = mStackFrame.GetMethod.Name
        previousMethodFullName = mStackFrame.GetMethod.ReflectedType.FullName
        previousFileName = mStackFrame.GetFileName
        currentMethodFullName = previousFileName + " " + previousMethodFullName + " " + previousMethodName + " " + currentFileName + " " + currentMethodClassFullName + " " + currentMethodName
        position = InStr(previousMethodFullName, ".")
        If InStr(previousMethodFullName, ".") > 0 Then
            ' This drops everything up to the first dot: "ixvizo.Form1" gives "Form1", and
            ' "A.B.C" gives "B.C".
            previousMethodFullName = Right(previousMethodFullName, Len(previousMethodFullName) - position)
        End If
        FName = previousMethodFullName.ToString
    End Function

    Public Shared Sub WriteLog(ByVal Msg As String)
        ' ApplicationBase with "log" appended gives the folder. CreateDirectory does nothing when
        ' the folder already exists, so it is safe to run on every call.
        Dim exepath As String = System.AppDomain.CurrentDomain.SetupInformation.ApplicationBase & "log"
        Dim Path2 As String
        Dim fs As System.IO.StreamWriter
        Dim LogFileName As String
        Dim myTime As String

        System.IO.Directory.CreateDirectory(exepath)

        ' The time parts are not zero-padded, so 9:05:03.007 is written as "9:5:3:7".
        myTime = DateTime.Now.Hour.ToString & ":" & DateTime.Now.Minute.ToString() + ":" + DateTime.Now.Second.ToString() + ":" + DateTime.Now.Millisecond.ToString()
        Msg = myTime + System.Environment.NewLine + Msg + System.Environment.NewLine

        ' The file is named by the current date in yyyyMMdd form, so every entry made on the same
        ' day goes into the same file.
        Path2 = DateTime.Now.ToString("yyyyMMdd")
        LogFileName = exepath & "\" & Path2 & ".log"
        ' True opens the file in append mode and creates it if it does not exist. Each entry is
        ' the time line, then the message, then the blank lines added by the NewLine and
        ' WriteLine.
        fs = New System.IO.StreamWriter(LogFileName, True)
        fs.WriteLine(Msg)
        fs.Flush()
        fs.Close()
    End Sub

End Class
