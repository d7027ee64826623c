Imports System.ComponentModel
Imports System.ComponentModel.Design.Serialization
Imports System.Reflection

Public Class StatusItemConverter
    Inherits TypeConverter

    Public Overloads Overrides Function CanConvertTo(ByVal context As _
     ITypeDescriptorContext, ByVal destType As Type) As Boolean

        ' Offering InstanceDescriptor lets the code serializer write each item as a constructor
        ' call.
        If destType Is GetType(InstanceDescriptor) Then
            Return True
        End If

        ' Always call the base to see if it can perform the conversion.
        Return MyBase.CanConvertTo(context, destType)

    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As _
     ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, _
     ByVal value As Object, ByVal destType As Type) As Object

        If destType Is GetType(InstanceDescriptor) Then

            ' Depends on StatusItem keeping a public parameterless constructor.
            Dim ci As ConstructorInfo = (GetType(StatusItem)).GetConstructor(New Type() {})

            ' Marking the descriptor incomplete makes the serializer also write the property
            ' assignments.
            Return New InstanceDescriptor(ci, Nothing, False)

        End If
        ' Always call the base to see if it can perform the conversion.

        Return MyBase.ConvertTo(context, culture, value, destType)

    End Function

End Class
