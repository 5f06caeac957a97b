''' <summary>
''' Designer of the FolderPicker: it hands a designer the smart-tag panel SmartTagActionList.
''' </summary>
Public Class SmartTagDesigner
    Inherits System.Windows.Forms.Design.ControlDesigner

    Private _actionLists As System.ComponentModel.Design.DesignerActionListCollection

    Public Overrides ReadOnly Property ActionLists() As System.ComponentModel.Design.DesignerActionListCollection
        Get
            If _actionLists Is Nothing Then
                _actionLists = New System.ComponentModel.Design.DesignerActionListCollection()
                _actionLists.Add(Me.CreateActionList())
            End If
            Return _actionLists
        End Get
    End Property

    ''' <summary>
    ''' The smart-tag panel made for the component being designed.
    ''' </summary>
    Protected Overridable Function CreateActionList() As System.ComponentModel.Design.DesignerActionList
        Return New SmartTagActionList(Me.Component)
    End Function

End Class
