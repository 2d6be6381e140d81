''' <summary>
''' Converts pressure, size and velocity values between a configurable internal unit and display
''' unit by multiplying by a factor from GetConversionFactor. That method returns 1 when the units
''' match or either one is Unknown, and returns a listed factor for the pairs written out in its
''' Select blocks. For any other pair it calls itself with the pair reversed and returns the
''' inverse, so each pair needs a factor in only one direction. SizeUnits also picks the size
''' property name from the current global region and AM unit type.
''' </summary>
Public Class PressureUnits
  Enum Units
    Unknown = 0
    psi = 1
    kPa = 2
    bar = 3
    Pa = 4
  End Enum

  ''' <summary>
  ''' Both fields default to Unknown, so until they are set every conversion multiplies by 1 and
  ''' returns the value unchanged.
  ''' </summary>
  Public InternalUnit As Units
  Public DisplayUnit As Units

  Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
    ' Example: with DisplayUnit psi and InternalUnit kPa, 10 becomes 10 × 6.894757 = 68.94757.
    Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
  End Function

  Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
    Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
  End Function

  Public Function GetConversionFactor(ByVal intFromUnit As PressureUnits.Units, ByVal intToUnit As PressureUnits.Units) As Double
    If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then Return 1.0
    Select Case intFromUnit
      Case Units.psi
        Select Case intToUnit
          Case Units.Pa
            Return 6894.757
          Case Units.kPa
            Return 6.894757
          Case Units.bar
            Return 0.06894757
        End Select
      Case Units.kPa
        Select Case intToUnit
          Case Units.bar
            Return 0.01
          Case Units.Pa
            Return 1000
        End Select
      Case Units.Pa
        Select Case intToUnit
          Case Units.bar
            Return 0.00001
        End Select
    End Select
    ' Reached only for pairs not listed above; kPa to psi, for instance, evaluates psi to kPa and
    ' returns 1 / 6.894757, about 0.145.
    Return 1 / GetConversionFactor(intToUnit, intFromUnit)
  End Function


End Class

Public Class SizeUnits
  Public Enum Units
    Unknown = 0
    [in] = 1
    mm = 2
  End Enum
  Public InternalUnit As Units
  Public DisplayUnit As Units
  Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
    Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
  End Function
  Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
    Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
  End Function
  Public Function GetConversionFactor(ByVal intFromUnit As SizeUnits.Units, ByVal intToUnit As SizeUnits.Units) As Double
    If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then Return 1.0
    Select Case intFromUnit
      Case Units.in
        Select Case intToUnit
          Case Units.mm
            Return 25.4
        End Select
    End Select
    ' mm to in falls through to here and yields 1 / 25.4, about 0.03937.
    Return 1 / GetConversionFactor(intToUnit, intFromUnit)
  End Function

  Public Function GetSizePropertyName() As String
    ' AP always uses the plain size name; in other regions only a Metric AM unit type selects the
    ' metric name.
    If DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
      Return "ValveBodySize"
    ElseIf DalvirixGlobals.Current.AmUnitType = DalvirixAmUnitType.Metric Then
      Return "ValveBodySizeMetric"
    Else
      Return "ValveBodySize"
    End If
  End Function
End Class

Public Class VelocityUnits
  Enum Units
    Unknown = 0
    fps = 1
    ms = 2
  End Enum

  Public InternalUnit As Units
  Public DisplayUnit As Units

  Public Function ConvertDisplayToInternal(ByVal dblVal As Double) As Double
    Return dblVal * GetConversionFactor(DisplayUnit, InternalUnit)
  End Function

  Public Function ConvertInternalToDisplay(ByVal dblVal As Double) As Double
    Return dblVal * GetConversionFactor(InternalUnit, DisplayUnit)
  End Function

  Public Function GetConversionFactor(ByVal intFromUnit As VelocityUnits.Units, ByVal intToUnit As VelocityUnits.Units) As Double
    If intFromUnit = intToUnit OrElse intFromUnit = Units.Unknown OrElse intToUnit = Units.Unknown Then Return 1.0
    Select Case intFromUnit
      Case Units.fps
        Select Case intToUnit
          Case Units.ms
            Return 0.3048
        End Select
    End Select
    ' ms to fps gives 1 / 0.3048, about 3.281.
    Return 1 / GetConversionFactor(intToUnit, intFromUnit)
  End Function
End Class
