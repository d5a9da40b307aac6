Module FeatureDelay

    ''' <summary>
    ''' How many passes of an empty For loop (as TimerManual runs) take the given milliseconds on
    ''' this machine. A short sample is timed with a Stopwatch and scaled, so start-up stays fast.
    ''' </summary>
    Public Function DutyCycle(ByVal milidetik As Double) As Long
        Dim contoh As Long = 1000000
        Dim i As Long
        Dim sw As Stopwatch = Stopwatch.StartNew()
        For i = 0 To contoh
        Next
        sw.Stop()
        Dim ms As Double = Math.Max(sw.Elapsed.TotalMilliseconds, 0.001)
        Return CLng(contoh / ms * milidetik)
    End Function

End Module
