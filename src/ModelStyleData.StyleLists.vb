' Looks up the style list for a keyboard model by its display name. Each model has a shared string
' array, and this method returns the one whose name matches the given string. Some names map to
' the same array, so those models share one list. The arrays have no initializers here, so each
' holds Nothing until it is assigned, and a lookup before then returns Nothing just like an
' unknown name does.
Partial Public Class ModelStyleData
    ''' <summary>
    ''' These arrays are Shared, so every instance of the class sees the same lists, even though the
    ''' lookup method below is an instance member.
    ''' </summary>
    Public Shared Cvp701Styles() As String
    Public Shared Cvp609Styles() As String
    Public Shared Tyros5Styles() As String
    Public Shared Tyros4Styles() As String
    Public Shared Tyros3Styles() As String
    Public Shared Tyros2Styles() As String
    Public Shared TyrosStyles() As String
    Public Shared PsrS970Styles() As String
    Public Shared PsrS950Styles() As String
    Public Shared PsrS910Styles() As String
    Public Shared PsrS900Styles() As String
    Public Shared PsrS770Styles() As String
    Public Shared PsrS750Styles() As String
    Public Shared PsrS710Styles() As String
    Public Shared PsrS700Styles() As String
    Public Shared PsrS670Styles() As String
    Public Shared Psr3000Styles() As String
    Public Shared Psr1500Styles() As String
    Public Shared Psr2100Styles() As String
    Public Shared Psr1100Styles() As String
    Public Shared Psr2000Styles() As String
    Public Shared Psr1000Styles() As String
    Public Shared Cvp605Styles() As String
    Public Shared Cvp509Styles() As String
    Public Shared Cvp505Styles() As String
    Public Shared Cvp503Styles() As String
    Public Shared Cvp501Styles() As String
    Public Shared Cvp409Styles() As String
    Public Shared Cvp405Styles() As String
    Public Shared Cvp403Styles() As String
    Public Shared Cvp401Styles() As String
    Public Shared Cvp309Styles() As String
    Public Shared Cvp305Styles() As String
    Public Shared Cvp303Styles() As String
    Public Shared Cvp301Styles() As String
    Public Shared Cvp210Styles() As String
    Public Shared Cvp209Styles() As String
    ''' <summary>
    ''' The method returns the field's array reference itself, not a copy, so a caller who changes
    ''' an element changes that model's list for every later caller. Names must match a case label
    ''' exactly, spacing and hyphen included: "PSR S-970" is found, but "PSR S970" falls through to
    ''' Nothing.
    ''' </summary>
    Public Function getStyleNameNumber(ByVal model As String) As String()
        Select Case model
            Case "Tyros 5"
                Return Tyros5Styles
            Case "Tyros 4"
                Return Tyros4Styles
            Case "Tyros 3"
                Return Tyros3Styles
            Case "Tyros 2"
                Return Tyros2Styles
            Case "Tyros"
                Return TyrosStyles
            Case "PSR S-970"
                Return PsrS970Styles
            Case "PSR S-770"
                Return PsrS770Styles
            Case "PSR S-950"
                Return PsrS950Styles
            Case "PSR S-750"
                Return PsrS750Styles
            Case "PSR S-910"
                Return PsrS910Styles
            Case "PSR S-710"
                Return PsrS710Styles
            Case "PSR S-900"
                Return PsrS900Styles
            Case "PSR S-700"
                Return PsrS700Styles
            Case "PSR S-670"
                Return PsrS670Styles
            Case "PSR 3000"
                Return Psr3000Styles
            Case "PSR 1500"
                Return Psr1500Styles
            Case "PSR 2100"
                Return Psr2100Styles
            Case "PSR 1100"
                Return Psr1100Styles
            Case "PSR 2000"
                Return Psr2000Styles
            Case "PSR 1000"
                Return Psr1000Styles
            Case "CVP 701"
                Return Cvp701Styles
            Case "CVP 609"
                Return Cvp609Styles
            Case "CVP 605"
                Return Cvp605Styles
            Case "CVP 509"
                Return Cvp509Styles
            Case "CVP 505"
                Return Cvp505Styles
            Case "CVP 503"
                Return Cvp503Styles
            Case "CVP 501"
                Return Cvp501Styles
            ' The second name shares the first name's list, so "CVP 407" and "CVP 409" get the
            ' same array.
            Case "CVP 409", "CVP 407"
                Return Cvp409Styles 'includes CVP 407
            Case "CVP 405"
                Return Cvp405Styles
            Case "CVP 403"
                Return Cvp403Styles
            Case "CVP 401"
                Return Cvp401Styles
            Case "CVP 309", "CVP 307"
                Return Cvp309Styles 'includes CVP 307
            Case "CVP 305"
                Return Cvp305Styles
            Case "CVP 303"
                Return Cvp303Styles
            Case "CVP 301"
                Return Cvp301Styles
            ' Four model names share Cvp210Styles, so a change to that one array affects all four.
            Case "CVP 210", "CVP 208", "CVP 206", "CVP 204"
                Return Cvp210Styles 'includes 208,206,204
            ' As with the group above, all four of these names return the single Cvp209Styles
            ' array.
            Case "CVP 209", "CVP 207", "CVP 205", "CVP 203"
                Return Cvp209Styles
        End Select
        ' An unknown or empty model name ends up here. Callers must test for Nothing before
        ' reading Length or indexing. The result alone cannot tell an unknown name from a known
        ' model whose array was never set.
        Return Nothing
    End Function
End Class
