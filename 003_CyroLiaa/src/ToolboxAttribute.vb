' Keeps a folder dialog and a save dialog at module level, so each is created once and reused when
' choosing where an otl file goes.
Imports Autodesk.AutoCAD.Geometry
Imports System.Windows.Forms

Friend Module ToolboxAttribute
    Dim lockInitialized As New FolderBrowserDialog With {.Description = "Выбираем папку, в которую сохраняется мелкоузловой otl-файл"}
    Dim ct As SaveFileDialog = New SaveFileDialog With {
        .DefaultExt = "otl",
        .AddExtension = True,
        .FileName = "",
        .Filter = "Otl Files (Мелкоузловой перепуск воды)|*.otl;",
        .Title = "Название мелкоузлового перепуска воды"
        }
End Module
