Imports System.ComponentModel

Namespace Properties.TypeConverters

    ''' <summary>
    ''' Lets a property grid open a property that holds a settings object (border, padding, border
    ''' sides) and edit the object's own properties. The row of the property itself shows no text.
    ''' </summary>
    Public Class MyTypeConverter
        Inherits ExpandableObjectConverter

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
            If destinationType Is GetType(String) Then Return String.Empty
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function
    End Class

End Namespace
