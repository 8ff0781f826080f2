Imports System.ComponentModel

''' <summary>
''' Прозрачный элемент: фон не рисуется, под ним видны элементы родителя.
''' Флаг drag ставит TranspControlDesigner, пока элемент перетаскивают в дизайнере.
''' </summary>
<Designer(GetType(TranspControlDesigner))>
Public Class MyTransparentControl
    Inherits Control

    Public drag As Boolean = False

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H20 'WS_EX_TRANSPARENT
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
    End Sub

End Class
