Module GPXCodeFile

    ''' <summary>
    ''' Rounds to whole feet, e.g. 100 m gives 328; Feet2Meters does not round.
    ''' </summary>
    Public Function Meters2Feet(ByVal m As Double) As Double

        Return Math.Round(m * 3.28084)

    End Function

    Public Function Feet2Meters(ByVal f As Double) As Double

        Return f / 3.28084

    End Function

    Public Function Deg2DegMin(ByVal d As Double) As String

        Dim whole_degs As Double
        Dim min_fraction As Double
        ' Fix truncates toward zero and the minutes keep no sign, so -1.5 gives "-1 30".
        whole_degs = Fix(d)
        min_fraction = Math.Abs(d - whole_degs) * 60
        Deg2DegMin = whole_degs & " " & min_fraction

    End Function
End Module
