' Provides a base for property-grid editors: subclasses supply the edit control and read the
' chosen value back from it. GetEditStyle builds that control only to test its type, picking a
' modal dialog for a Form and a drop-down otherwise. EditValue gets the editor service from the
' provider and keeps it in a field, so CloseDropDownWindow can close the drop-down later. It then
' shows the control and asks the subclass for the new value. An Escape key pressed in the control
' is tracked through a WithEvents field, and in that case the old value is returned instead.
Imports System.Data.SqlClient
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Windows.Forms.Design

Public MustInherit Class MyPropertyEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' Set on each EditValue call and read by CloseDropDownWindow and
    ''' GetIWindowsFormsEditorService, so both do nothing before the first edit.
    ''' </summary>
    Protected IEditorService As IWindowsFormsEditorService

    'Page 492 in the WinForms book. Page 393 in the Windows Forms 2.0 book

    Protected MustOverride Function GetEditControl(ByVal PropertyName As String, _
        ByVal CurrentValue As Object) As Control

    ''' <summary>
    ''' Called only after the control closes without Escape, and it receives the same control that
    ''' GetEditControl returned.
    ''' </summary>
    Protected MustOverride Function GetEditedValue(ByVal EditControl As Control, _
        ByVal PropertyName As String, ByVal OldValue As Object) As Object

    Public Overrides Function GetEditStyle(ByVal context As  _
        ITypeDescriptorContext) As UITypeEditorEditStyle
        '
        Try
            ' A failure here, such as a null context or descriptor, falls into the empty Catch and
            ' the style becomes DropDown.
            Dim PropertyName As String = context.PropertyDescriptor.Name
            Dim value As Object = context.PropertyDescriptor.GetValue( _
                context.Instance)
            '
            Dim EditControl As Control = GetEditControl(PropertyName, value)
            ' A subclass should return the same kind of control on every call, or this style will
            ' not match what EditValue shows.
            If TypeOf EditControl Is Form Then
                Return UITypeEditorEditStyle.Modal
            End If
        Catch
        End Try
        '
        Return UITypeEditorEditStyle.DropDown
    End Function

    Private m_EscapePressed As Boolean
    Private WithEvents m_EditControl As Control

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, _
            ByVal provider As IServiceProvider, ByVal value As Object) As Object
        '
        Try
            If context IsNot Nothing AndAlso provider IsNot Nothing Then
                IEditorService = DirectCast(provider.GetService( _
                GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
                '
                If IEditorService IsNot Nothing Then
                    Dim PropertyName As String = context.PropertyDescriptor.Name
                    m_EditControl = GetEditControl(PropertyName, value)
                    If m_EditControl IsNot Nothing Then
                        ' Reset before showing, so an Escape from an earlier edit does not cancel
                        ' this one.
                        m_EscapePressed = False
                        If TypeOf m_EditControl Is Form Then
                            IEditorService.ShowDialog(DirectCast( _
                                m_EditControl, Form))
                        Else
                            ' DropDownControl blocks until the drop-down closes, so the lines
                            ' below run only once editing ends.
                            IEditorService.DropDownControl(m_EditControl)
                        End If
                        ' After Escape the value passed in comes back unchanged.
                        If (m_EscapePressed) Then
                            Return value
                        End If
                        Return GetEditedValue(m_EditControl, PropertyName, value)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are shown to the user instead of being thrown, and execution then falls
            ' through to the base EditValue.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MyPropertyEditor.EditValue")
        End Try
        '
        Return MyBase.EditValue(context, provider, value)
    End Function

    Public Function GetIWindowsFormsEditorService() As IWindowsFormsEditorService
        Return IEditorService
    End Function

    Public Sub CloseDropDownWindow()
        '
        If IEditorService IsNot Nothing Then
            IEditorService.CloseDropDown()
        End If
    End Sub

    Private Sub m_EditControl_PreviewKeyDown(ByVal sender As Object, _
        ByVal e As PreviewKeyDownEventArgs) Handles m_EditControl.PreviewKeyDown
        ' Only Escape sets the flag, and no other key clears it.
        If e.KeyCode = Keys.Escape Then m_EscapePressed = True
    End Sub
End Class
