' Imports Windows Forms and declares an empty camera load form class.
Imports System.Windows.Forms

Public Class frmCamera_Load

End Class
