' An attribute, usable only on properties, that carries no data.
Namespace Data
    <AttributeUsage(AttributeTargets.Property)>
    Public Class LookUpTableAttribute
        Inherits Attribute
        Public Sub New()
        End Sub
    End Class
End Namespace
