Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
''' <summary>
''' Designer smart-tag panel for a TextboxCue; it exposes only TextPrompt.
''' </summary>
Public Class TextboxCueSmartTagActionList
    Inherits DesignerActionList

    Private _TextboxCue As TextboxCue
    Private designerActionUISvc As DesignerActionUIService


    ' The constructor associates the control 
    '  with the smart tag list.
    Public Sub New(ByVal component As IComponent)
        MyBase.New(component)

        ' Save a reference to the TextboxCue being designed.
        _TextboxCue = CType(component, TextboxCue)

        ' Save a reference to the DesignerActionUIService 
        '  so the DesignerActionItems can be refreshed.
        designerActionUISvc = _
            CType(GetService( _
                GetType(DesignerActionUIService)), _
                DesignerActionUIService)
    End Sub

    ' Bind TextPrompt property property to a PropertyDescriptor.
    Private Function GetPropertyByName( _
        ByVal propName As String) As PropertyDescriptor

        Dim prop As PropertyDescriptor
        prop = TypeDescriptor.GetProperties( _
            _TextboxCue)(propName)

        If prop Is Nothing Then
            ' Raised if the name passed in no longer matches a property on TextboxCue.
            Throw New ArgumentException( _
                "Matching property not found!", propName)
        Else
            Return prop
        End If

    End Function

    ' This method is bound to a smart tag item.
    Public Property TextPrompt() As String
        Get
            Return _TextboxCue.TextPrompt
        End Get
        Set(ByVal value As String)
            ' Set through the PropertyDescriptor rather than directly so the designer is notified
            ' of the change and records it.
            GetPropertyByName("TextPrompt").SetValue(_TextboxCue, value)
        End Set
    End Property

    ' This method returns the items you want to appear.
    Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
        ' The member name "TextPrompt" must match a public property on this action list, not on
        ' the control.
        Dim actionItems As DesignerActionItemCollection = New DesignerActionItemCollection()
        ' Add a PropertyActionItem property to bind the method 
        '  to a smart tag item, set its display name and description.
        ' Note that the MemberName property corresponds to a
        '  property name or a method name, not a property value.
        actionItems.Add(New DesignerActionPropertyItem( _
                        "TextPrompt", _
                        "Text Prompt", _
                        "", _
                        "Sets the Prompt or Cue text to display when the control is empty."))
        Return actionItems

    End Function

End Class
