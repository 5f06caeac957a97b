''' <summary>
''' One part of a backup folder or post file name, as offered by AllSaveNameOptions. BaselineXMLTag
''' names the Atom element the part is read from, or one of the markers "blogtitle", "customtext",
''' "title" and "linkalternate"; FormatString formats the element's date.
''' </summary>
<Serializable()> _
Public Class NameOption

    Public ReadOnly Property Name() As String
    Public ReadOnly Property Description() As String
    Public ReadOnly Property FormatString() As String
    Public ReadOnly Property BaselineXMLTag() As String
    ''' <summary>
    ''' The text a "customtext" part writes, such as "-".
    ''' </summary>
    Public ReadOnly Property CustomText() As String

    ''' <param name="length">The usual width of the part in characters; nothing reads it.</param>
    Public Sub New(ByVal name As String, ByVal description As String, ByVal length As Integer, ByVal formatString As String, ByVal baselineXMLTag As String)
        Me.New(name, description, length, formatString, baselineXMLTag, "")
    End Sub

    Public Sub New(ByVal name As String, ByVal description As String, ByVal length As Integer, ByVal formatString As String, ByVal baselineXMLTag As String, ByVal customText As String)
        Me.Name = name
        Me.Description = description
        Me.FormatString = formatString
        Me.BaselineXMLTag = baselineXMLTag
        Me.CustomText = customText
    End Sub

End Class
