' Stand-in for ISH.Wpf.Controls.DataGrid, the maker's WPF grid that ucTask.xaml names.
' WPF does not run here and is not rebuilt: this is the plain WPF DataGrid, so that the XAML compiles.

''' <summary>
''' Der WPF-DataGrid ohne Erweiterungen.
''' </summary>
Public Class DataGrid
    Inherits System.Windows.Controls.DataGrid
End Class
