Imports System.Globalization

''' <summary>
''' A grid column whose cells hold Date values, edited in the grid's text box: typed digits such as
''' 20241215 become that date, shown as yyyy/MM/dd. The default Date stands for no date.
''' </summary>
Public Class DataGridViewDateColumn
    Inherits DataGridViewColumn

    Public Sub New()
        ' Each cell of this column is made from a DataGridViewDateCell template, so typed text
        ' goes through its ParseFormattedValue and shown values go through its GetFormattedValue.
        MyBase.New(New DataGridViewDateCell)
        DefaultCellStyle.Format = "yyyy/MM/dd"
    End Sub
End Class

Public Class DataGridViewDateCell
    Inherits DataGridViewTextBoxCell

    Public Overrides ReadOnly Property ValueType As Type
        Get
            Return GetType(Date)
        End Get
    End Property

    Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle,
                                                   valueTypeConverter As ComponentModel.TypeConverter, formattedValueTypeConverter As ComponentModel.TypeConverter,
                                                   context As DataGridViewDataErrorContexts) As Object
        ' A Date equal to Nothing is the default Date, which this cell treats as no date, so it
        ' shows as empty text instead of being formatted.
        If TypeOf value Is Date AndAlso value = Nothing Then Return ""
        Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
    End Function

    Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle,
                                                  formattedValueTypeConverter As ComponentModel.TypeConverter, valueTypeConverter As ComponentModel.TypeConverter) As Object
        ' Commas are dropped before the checks, so "20,241,215" is read as the eight digits
        ' 20241215.
        Dim sText As String = CStr(formattedValue).Replace(",", "").Trim()
        ' Blank input gives Nothing instead of raising an error.
        If sText = "" Then Return Nothing
        ' Exactly eight characters that IsNumeric accepts are read as yyyyMMdd. Eight digits that
        ' form no date, such as 20241340, make ParseExact throw a FormatException.
        If sText.Length = 8 AndAlso IsNumeric(sText) Then
            Return Date.ParseExact(sText, "yyyyMMdd", CultureInfo.InvariantCulture)
        End If
        ' Other text is parsed with the current culture, and text it cannot read throws a
        ' FormatException.
        Return Date.Parse(sText)
    End Function
End Class
