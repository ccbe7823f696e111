' WPF value converter for one-way bindings that turns a Boolean into a brush: True gives red and
' everything else gives black.
Imports System.Windows.Data
Imports System.Windows.Media
Imports System.Globalization

Public Class IsActiveToColorConverter
    Implements IValueConverter

    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.Convert
        ' A non-Boolean value, including Nothing, falls back to black.
        If Not TypeOf value Is Boolean Then Return Brushes.Black

        If value Then
            Return Brushes.Red
        End If

        Return Brushes.Black
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        ' Throws, so the converter works only in bindings that never write back.
        Throw New NotImplementedException
    End Function
End Class
