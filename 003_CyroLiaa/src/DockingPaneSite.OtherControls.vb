''' <summary>
''' DockingPaneSite's controls that its obfuscated designer stops short of (it names the readable designer's first
''' 66 controls, in the same order and kinds); each is declared with the kind its use needs: two buttons and a grid
''' like Button5, Button6 and txtXmlPrevCadNum, three checked options like the readable designer's radio buttons.
''' Neither designer has layout code, so no command opens the form.
''' </summary>
Partial Class DockingPaneSite
    Friend WithEvents HideProcess As System.Windows.Forms.Button
    Friend WithEvents SortStream As System.Windows.Forms.Button
    Friend WithEvents GenerateControl As System.Windows.Forms.DataGridView
    Friend WithEvents RebuildIcon As System.Windows.Forms.RadioButton
    Friend WithEvents FreePlugin As System.Windows.Forms.RadioButton
    Friend WithEvents ExitFunction As System.Windows.Forms.RadioButton
End Class
