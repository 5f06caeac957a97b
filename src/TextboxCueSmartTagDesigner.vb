''' <summary>
''' Designer of the TextboxCue: it hands a designer the smart-tag panel TextboxCueSmartTagActionList.
''' </summary>
Public Class TextboxCueSmartTagDesigner
    Inherits SmartTagDesigner

    Protected Overrides Function CreateActionList() As System.ComponentModel.Design.DesignerActionList
        Return New TextboxCueSmartTagActionList(Me.Component)
    End Function

End Class
