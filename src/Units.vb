''' <summary>
''' Converts flow values between a display unit and an internal unit for water flow, flow
''' coefficient and steam flow. Each class holds its two units in public fields and multiplies a
''' value by the factor from GetConversionFactor. That method lists one direction for each pair of
''' units and gets the other by calling itself with the units swapped and taking the reciprocal.
''' Same or Unknown units give a factor of 1, so an unset unit leaves values unchanged.
''' </summary>
Public Class FlowWaterUnits
    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        Unknown = 0
        GPM
        m3h
        ls
    End Enum

    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        Return dblVal * Me.GetConversionFactor(Me.DisplayUnit, Me.InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
        Return dblVal * Me.GetConversionFactor(Me.InternalUnit, Me.DisplayUnit)
    End Function

    ''' <summary>
    ''' Ignores InternalUnit; an Unknown display unit returns the value unchanged.
    ''' </summary>
    Public Function ConvertDisplayToM3h(ByVal dblVal As Double) As Double
        Return dblVal * Me.GetConversionFactor(Me.DisplayUnit, Units.m3h)
    End Function

    ''' <summary>
    ''' Every pair of distinct known units has one listed direction, so the reciprocal step recurses
    ''' only once. Example: m3h to GPM is not listed, so the method gets GPM to m3h = 0.22712472 and
    ''' returns its reciprocal, about 4.403, and 10 m3h becomes about 44.03 GPM. ls to GPM gives
    ''' 1/0.0630902, about 15.85.
    ''' </summary>
    Public Function GetConversionFactor(ByVal intFromUnit As Units, ByVal intToUnit As Units) As Double
        '*** If the units are the same, or one is not set (Unknown), return 1.0
        If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 1.0
        End If

        Select Case intFromUnit
            Case Units.GPM
                If intToUnit = Units.m3h Then
                    Return 0.22712472
                ElseIf intToUnit = Units.ls Then
                    Return 0.0630902
                End If
            Case Units.ls
                If intToUnit = Units.m3h Then
                    Return 3.6
                End If
        End Select

        Return 1.0 / Me.GetConversionFactor(intToUnit, intFromUnit)

    End Function

End Class

''' <summary>
''' Converts flow coefficients between Cv and Kvs with the same factor scheme as FlowWaterUnits.
''' </summary>
Public Class FlowCoefficientUnits
    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        Unknown = 0
        Cv
        Kvs
    End Enum

    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        Return dblVal * Me.GetConversionFactor(Me.DisplayUnit, Me.InternalUnit)
    End Function
    Public Function ConvertDisplayToKv(ByVal dblVal As Double) As Double
        Return dblVal * Me.GetConversionFactor(Me.DisplayUnit, Units.Kvs)
    End Function
    Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
        Return dblVal * Me.GetConversionFactor(Me.InternalUnit, Me.DisplayUnit)
    End Function

    ''' <summary>
    ''' Only Cv to Kvs is listed; Kvs to Cv is 1/0.8620689, about 1.16, so 10 Kvs becomes about 11.6
    ''' Cv.
    ''' </summary>
    Public Function GetConversionFactor(ByVal intFromUnit As Units, ByVal intToUnit As Units) As Double
        '*** If the units are the same, or one is not set (Unknown), return 1.0
        If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 1.0
        End If

        Select Case intFromUnit
            Case Units.Cv
                If intToUnit = Units.Kvs Then
                    Return 0.8620689
                End If
        End Select

        Return 1.0 / Me.GetConversionFactor(intToUnit, intFromUnit)

    End Function

End Class

''' <summary>
''' Converts steam flow between lbs/hr and Kg/hr with the same factor scheme.
''' </summary>
Public Class FlowSteamUnits
    Public InternalUnit As Units
    Public DisplayUnit As Units

    Public Enum Units
        Unknown = 0
        lbshr
        Kghr
    End Enum

    ''' <summary>
    ''' Any display unit other than Kghr, including Unknown, is labelled "lbs/hr".
    ''' </summary>
    Public Function GetDisplayUnits() As String
        If Me.DisplayUnit = Units.Kghr Then
            Return "Kg/hr"
        Else
            Return "lbs/hr"
        End If
    End Function

    Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
        Return dblVal * Me.GetConversionFactor(Me.DisplayUnit, Me.InternalUnit)
    End Function

    Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
        Return dblVal * Me.GetConversionFactor(Me.InternalUnit, Me.DisplayUnit)
    End Function

    ''' <summary>
    ''' Only lbs/hr to Kg/hr is listed; Kg/hr to lbs/hr is 1/0.45359, about 2.2046, so 100 Kg/hr
    ''' becomes about 220.46 lbs/hr.
    ''' </summary>
    Public Function GetConversionFactor(ByVal intFromUnit As Units, ByVal intToUnit As Units) As Double
        '*** If the units are the same, or one is not set (Unknown), return 1.0
        If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then
            Return 1.0
        End If

        Select Case intFromUnit
            Case Units.lbshr
                If intToUnit = Units.Kghr Then
                    Return 0.45359
                End If
        End Select

        Return 1.0 / Me.GetConversionFactor(intToUnit, intFromUnit)

    End Function

End Class
