' A list of LookUpValue entries that is searched by integer value or by text and filtered by
' region or by a set of values. Every search is a linear scan that returns the first match. The
' filters build new tables that hold the same entry objects rather than copies, and they leave
' TableName unset.
Namespace Data
  Public Class LookUpTable
    Inherits List(Of LookUpValue)

    Private mvarTableName As String

    Public Property TableName() As String
      Get
        Return mvarTableName
      End Get
      Set(ByVal value As String)
        mvarTableName = value
      End Set
    End Property

    ''' <summary>
    ''' Text matching is case-insensitive and can also hit the region's alternate import texts; -1
    ''' means no entry matched.
    ''' </summary>
    Public Function GetValue(ByVal strText As String, ByVal region As DalvirixRegion) As Integer
      For Each langValue As LookUpValue In Me
        If langValue.HasText(strText, region) Then
          Return langValue.Value
        End If
      Next
      Return -1
    End Function

    Public Function GetShortDescription(ByVal intValue As Integer) As String
      For Each lookupvalue In Me
        If lookupvalue.Value = intValue Then
          Return lookupvalue.ShortText
        End If
      Next
      ' Returned when no entry carries the value.
      Return String.Empty
    End Function

    Public Function FindByValue(ByVal intValue As Integer) As LookUpValue
      For Each lookupValue As LookUpValue In Me
        If lookupValue.Value = intValue Then Return lookupValue
      Next
      Return Nothing
    End Function

    Public Function FindByText(ByVal strText As String, region As DalvirixRegion) As LookUpValue
      For Each lookupvalue In Me
        If lookupvalue.HasText(strText, region) Then Return lookupvalue
      Next
      Return Nothing
    End Function

    Public Function FilterByRegion(ByVal intRegion As DalvirixRegion) As LookUpTable
      Dim FilteredLookupTable As New LookUpTable
      For Each lookupValue As LookUpValue In Me
        If lookupValue.ExistsInRegion(intRegion) Then
          ' Entries with value 0 and no default text are left out, so a blank placeholder row
          ' never appears in the filtered list.
          If Not (lookupValue.Value = 0 AndAlso lookupValue.DefaultDisplayText = String.Empty) Then
            FilteredLookupTable.Add(lookupValue)
          End If
        End If
      Next
      Return FilteredLookupTable
    End Function

    ' only returns values that are existing in given region and are also in given intValues
    Public Function FilterByValues(intValues As List(Of Integer)) As LookUpTable
      Dim FilteredLookupTable As New LookUpTable
      For Each lookupValue As LookUpValue In Me
        ' The region comes from the current global settings, not from a parameter.
        If intValues.Contains(lookupValue.Value) AndAlso lookupValue.ExistsInRegion(DalvirixGlobals.Current.Region) Then
          If Not (lookupValue.Value = 0 AndAlso lookupValue.DefaultDisplayText = String.Empty) Then
            FilteredLookupTable.Add(lookupValue)
          End If
        End If
      Next
      Return FilteredLookupTable
    End Function

    ''' <summary>
    ''' Tables count as the same when they have equal counts and each value number here also exists
    ''' in the other; texts are not compared.
    ''' </summary>
    Public Function IsSameAs(lt As LookUpTable) As Boolean
      If lt Is Nothing Then
        Return False
      End If

      If Count <> lt.Count Then Return False
      For Each value As LookUpValue In Me
        If lt.FindByValue(value.Value) Is Nothing Then
          Return False
        End If
      Next
      Return True
    End Function
  End Class
End Namespace
