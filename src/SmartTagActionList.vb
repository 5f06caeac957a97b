Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design

''' <summary>
''' Designer smart-tag panel for a FolderPicker, exposing SelectedPath and Multiline.
''' </summary>
Public Class SmartTagActionList
    Inherits DesignerActionList

    Private _FolderPicker As FolderPicker
    Private designerActionUISvc As DesignerActionUIService

    ' The constructor associates the control 
    '  with the smart tag list.
    Public Sub New(ByVal component As IComponent)
        MyBase.New(component)

        ' Save a reference to the FolderPicker being designed.
        _FolderPicker = CType(component, FolderPicker)

        ' Save a reference to the DesignerActionUIService 
        '  so the DesignerActionItems can be refreshed.
        designerActionUISvc = _
            CType(GetService( _
                GetType(DesignerActionUIService)), _
                DesignerActionUIService)


    End Sub

    ' Bind SelectedPath property property to a PropertyDescriptor.
    Private Function GetPropertyByName( _
     ByVal propName As String) As PropertyDescriptor
        Dim prop As PropertyDescriptor
        prop = TypeDescriptor.GetProperties( _
            _FolderPicker)(propName)
        If prop Is Nothing Then
            ' Raised if a name passed in no longer matches a property on FolderPicker.
            Throw New ArgumentException( _
                "Matching property not found!", propName)
        Else
            Return prop
        End If
    End Function

    ' This method is bound to a smart tag item.
    Public Property SelectedPath() As String
        Get
            Return _FolderPicker.SelectedPath
        End Get
        Set(ByVal value As String)
            ' Set through the PropertyDescriptor so the designer is notified of the change and
            ' records it.
            GetPropertyByName( _
                "SelectedPath").SetValue(_FolderPicker, value)
        End Set
    End Property

    ' This method is bound to a smart tag item.
    Public Property Multiline() As Boolean
        Get
            Return _FolderPicker.Multiline
        End Get
        Set(ByVal value As Boolean)
            ' Goes through FolderPicker.Multiline, so the control is also resized.
            GetPropertyByName( _
                "Multiline").SetValue(_FolderPicker, value)
        End Set
    End Property

    ' This method returns the items you want to appear.
    Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
        ' Each member name must match a public property on this action list.
        Dim actionItems As DesignerActionItemCollection = _
            New DesignerActionItemCollection()

        ' Add a PropertyActionItem property to bind the method 
        '  to a smart tag item, set its display name and description.
        ' Note that the MemberName property corresponds to a
        '  property name or a method name, not a property value.
        actionItems.Add(New DesignerActionPropertyItem( _
            "SelectedPath", _
            "Selected Path", _
            "", _
            "Sets the folder path"))
        actionItems.Add(New DesignerActionPropertyItem( _
                        "Multiline", _
                        "Multiline", _
                        "", _
                        "Sets Text to be Multiline."))
        Return actionItems
    End Function

End Class
