' Declares a grid text-box column type that adds no members of its own.
Option Strict On
Option Explicit On
Imports System.Windows.Forms
Public Class AccCol : Inherits DataGridViewTextBoxColumn

End Class
