' Builds the dialog for adding an adjacent land parcel: the constructor makes sure a project
' exists, reads the entities on the first configured layer, then fills the land-category list. The
' OK and close buttons set ProhodCheck and dispose the form, so the caller reads that flag to
' learn which button ended the dialog. Each early exit in the constructor leaves the category list
' empty.
Option Strict Off
Option Explicit On 
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices

Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Runtime
Public Class frmAbutOwn

  ''' <summary>
  ''' Result flag, holding a Boolean: False from construction and after closing, True only after OK.
  ''' </summary>
  Public ProhodCheck As Object = False

#Region "Начало"
  Sub New()
    InitializeComponent()
    ProhodCheck = False
    Dim acPerimSearchCache As New List(Of ObjectId)
    Dim vxCancelSearchList As New List(Of Integer)
    Dim vxCancelSearchResult As New List(Of Object)
    ' With no project, the user may create one through the Project dialog; Cancel leaves the
    ' constructor at once.
    If Not Report.ckVal() Then
      If MessageBox.Show(CStr("Отсутствует проект " & Report.ProjectName & " Нажмите ОК чтобы создать проект или отмена чтобы прервать команду?"), _
                                     "Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
        Dim projectResult As DialogResult = New Project().ShowDialog()
      Else
        Exit Sub
      End If
    End If
    ' Checked again because the Project dialog can close without a project being made, which also
    ' ends the constructor here.
    If Report.ckVal() Then
      Dim sCadastralLandLayerName As String = CStr(SetLayer.LayerName(0))
      Dim bLayerExists As Boolean = IsLayerExists(sCadastralLandLayerName)
      acPerimSearchCache = GetSelectionSetListAsList(sCadastralLandLayerName)

      '✯✯ Получаем информацию
      Dim boundItems As String() = New String(1) {}
      Dim parcelAreaIndex As String() = New String(1) {}
      Dim parcelNumberIndex As String() = New String(1) {}
      Dim kadastrIndex As String() = New String(1) {}
      Dim landTypeIndex As String() = New String(1) {}
      Dim landOwnerIndex As String() = New String(1) {}
      Dim bHaveBoundary As Boolean = False

      Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
      Dim acDb As Autodesk.AutoCAD.DatabaseServices.Database = acDoc.Database
      ' Every selected entity on the layer is opened for read in one transaction; nothing is
      ' modified before the commit.
      Using acTrans As Transaction = acDb.TransactionManager.StartTransaction()
        Dim acEntity As Entity
        For Each acObjId As ObjectId In acPerimSearchCache
          acEntity = CType(acTrans.GetObject(acObjId, OpenMode.ForRead), Entity)
        Next
        acTrans.Commit()
      End Using
    Else
      Exit Sub
    End If

    '☀ Ввод листа в комбо
    cboLandCategory.Items.Add("1: перв. пустые")
    cboLandCategory.Items.Add("2: перв. с пост.")
    cboLandCategory.Items.Add("3: вторичные")
    cboLandCategory.Items.Add("4: огороды")
    cboLandCategory.Items.Add("5: сады")
    cboLandCategory.Items.Add("6: участки под базами")
    cboLandCategory.Items.Add("7: под хозпост.")
    cboLandCategory.Items.Add("8: под леском")
    cboLandCategory.Items.Add("9: под природками")
    cboLandCategory.Items.Add("10: под выгоном")
    ' Index 0 picks the first category, so the combo never starts without a selection.
    cboLandCategory.SelectedIndex = 0
  End Sub
#End Region

  Private Sub UpdateLandNeighborList(ByVal objId As ObjectId, ByRef searchList As List(Of Integer), ByRef searchResult As List(Of Object))
  End Sub

#Region "Выход из 'Добавление смежного земельного участка.'"
  Private Sub btnAbutOwnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbutOwnClose.Click
    ProhodCheck = False
    ' The flag is set before disposing, so it holds its final value once the form is gone.
    Me.Dispose()
  End Sub
#End Region

#Region "Код добавления смежного земельного участка."
  Private Sub btnAbutOwnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbutOwnOK.Click
    ' Marks the dialog as confirmed for the caller.
    ProhodCheck = True
    Me.Dispose()
  End Sub
#End Region

End Class
