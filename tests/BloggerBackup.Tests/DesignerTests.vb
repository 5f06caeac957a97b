''' <summary>
''' Checks that the smart-tag action lists of FolderPicker and TextboxCue set the properties of the
''' control they belong to. Each control is created through a design surface's IDesignerHost so that
''' it has a designer. The designer's first action list is cast to the program's list type, its
''' properties are set, and the control's own properties are read back.
''' </summary>
Public Class DesignerTests

    ''' <summary>
    ''' Under Mono a designer needs a site, so the controls are made on a design surface.
    ''' </summary>
    <Fact()> _
    Public Sub SmartTagsSetTheControlsProperties()
        Using surface As New System.ComponentModel.Design.DesignSurface(GetType(UserControl))
            Dim host As System.ComponentModel.Design.IDesignerHost = CType(surface.GetService(GetType(System.ComponentModel.Design.IDesignerHost)), System.ComponentModel.Design.IDesignerHost)
            Dim picker As BloggerBackup.FolderPicker = CType(host.CreateComponent(GetType(BloggerBackup.FolderPicker)), BloggerBackup.FolderPicker)
            Dim cue As BloggerBackup.TextboxCue = CType(host.CreateComponent(GetType(BloggerBackup.TextboxCue)), BloggerBackup.TextboxCue)

            Dim pickerList As BloggerBackup.SmartTagActionList = CType(CType(host.GetDesigner(picker), System.ComponentModel.Design.ComponentDesigner).ActionLists(0), BloggerBackup.SmartTagActionList)
            pickerList.SelectedPath = "/tmp/backups"
            pickerList.Multiline = True
            Assert.Equal("/tmp/backups", picker.SelectedPath)
            Assert.True(picker.SelectedPathTextbox.Multiline)

            Dim cueList As BloggerBackup.TextboxCueSmartTagActionList = CType(CType(host.GetDesigner(cue), System.ComponentModel.Design.ComponentDesigner).ActionLists(0), BloggerBackup.TextboxCueSmartTagActionList)
            cueList.TextPrompt = "Type a title"
            Assert.Equal("Type a title", cue.TextPrompt)
            ' The Cast throws if any item is not a property item, so the list must offer
            ' TextPrompt and nothing else.
            Assert.Equal({"TextPrompt"}, cueList.GetSortedActionItems().Cast(Of System.ComponentModel.Design.DesignerActionPropertyItem).Select(Function(item) item.MemberName))
        End Using
    End Sub

End Class
