Imports System.Globalization
Imports System.Runtime.CompilerServices

''' <summary>
''' realnum, the number type of MioNumero's fields, is System.Double under a project import alias.
''' These members write it as text with no "*" in it, read such text back and tell whether it
''' holds a usable number.
''' </summary>
Module RealnumTesto

    <Extension()>
    Function fw(ByVal x As realnum) As String
        Return x.ToString("R", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Text that is not a number leaves NaN, which validfr refuses.
    ''' </summary>
    <Extension()>
    Sub fr(ByRef x As realnum, ByVal s As String)
        If Not Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, x) Then
            x = Double.NaN
        End If
    End Sub

    <Extension()>
    Function validfr(ByVal x As realnum) As Boolean
        Return Not (Double.IsNaN(x) Or Double.IsInfinity(x))
    End Function

End Module
