Module FeatureDelay

    ''' <summary>
    ''' How many passes of an empty For loop (as TimerManual runs) take the given seconds on this
    ''' machine. A short sample is timed with a Stopwatch and scaled, so start-up stays fast.
    ''' </summary>
    Public Function DutyCycle(ByVal seconds As Double) As Long
        Dim contoh As Long = 1000000
        Dim i As Long
        Dim sw As Stopwatch = Stopwatch.StartNew()
        For i = 0 To contoh
        Next
        sw.Stop()
        Dim detik As Double = Math.Max(sw.Elapsed.TotalSeconds, 0.000001)
        Return CLng(contoh / detik * seconds)
    End Function

End Module
