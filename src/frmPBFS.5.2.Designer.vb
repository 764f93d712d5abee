Imports CodeVendor.Controls 'for grid using the simplebutton in codevendor
Partial Class frmPBFS
    Inherits System.Windows.Forms.Form

End Class 'Designer
