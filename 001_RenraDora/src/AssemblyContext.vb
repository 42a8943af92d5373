' Creates a folder-browser dialog and a save-file dialog when the module is first used, configures
' each through helper calls given values looked up by numeric key, and keeps both in private
' fields.
Imports System.Windows.Forms

Module AssemblyContext

    Private folderDialog As FolderBrowserDialog
    Private saveDialog As SaveFileDialog

    Sub New()
        Dim folderBrowser As FolderBrowserDialog = StubLoader.ReduceProject()
        EmulatorLayout.ReduceProject(folderBrowser, OutlineProvider.ReduceProject(11013))
        folderDialog = folderBrowser
        Dim fileDialog As SaveFileDialog = PartitionSerializer.ReduceProject()
        ComponentCollection.ReduceProject(fileDialog, OutlineProvider.ReduceProject(11074))
        ' Any nonzero looked-up value gives True.
        LineLayout.ReduceProject(fileDialog, DriveQueue.ReduceProject(46744) <> 0)
        PluginAttribute.ReduceProject(fileDialog, OutlineProvider.ReduceProject(11121))
        PackageSet.ReduceProject(fileDialog, DriveQueue.ReduceProject(46748))
        saveDialog = fileDialog
    End Sub

End Module
