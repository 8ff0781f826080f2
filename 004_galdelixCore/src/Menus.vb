Option Compare Text
Imports System.Windows.Forms

''' <summary>
''' Describes one menu item: its position, access and display fields, the table and key field it
''' edits, and the SQL that feeds its catalog and its forms.
''' </summary>
Public Class Menus
    'Основные свойства таблицы Menus
    Public MenuID As Integer
    Public IsOn As Boolean
    Public ConnectionID As Integer
    Public Pos As Integer
    Public MenuName As String
    Public MenuNotes As String
    Public ProgramID As Integer
    Public RoleID As String
    Public Image As String
    Public Tag As String

    'Свойства редактирования
    Public EditorID As Integer
    Public MainTable As String
    Public FieldID As String
    Public FormNameEdit As String

    ''' <summary>
    ''' Основное SQL, определяющее как будут сформированы данные основного каталога данного пункта меню
    ''' </summary>
    Public Property SQL_Catalog As String
        Get
            ' An unset field is Nothing, and Nothing compares equal to an empty string in VB, so
            ' an unset catalog SQL also counts as empty. In that case a query over the whole main
            ' table is built on each read; for example, MainTable Orders gives SELECT * FROM
            ' [Orders]. If both values are empty, the stored value is returned.
            If _SQL_Catalog = "" And MainTable <> "" Then
                Return "SELECT * FROM [" + MainTable + "]"
            End If
            Return _SQL_Catalog
        End Get
        Set(ByVal value As String)
            _SQL_Catalog = value
        End Set
    End Property
    Private _SQL_Catalog As String

    ''' <summary>
    ''' Основное SQL, определяющее как будут сформированы данные различных форм данного пункта меню
    ''' </summary>
    Public Property SQL_Form(Optional ByVal frm As Form = Nothing) As String
        Get
            ' The key value defaults to the field name itself. When a form is given and
            ' INIT.FindControl returns a control for FieldID, that control's text is used instead.
            Dim v As String = FieldID
            If frm IsNot Nothing Then
                Dim ctrl As Control = INIT.FindControl(frm.Controls, FieldID)
                If ctrl IsNot Nothing Then v = ctrl.Text
            End If
            If _SQL_Form = "" And MainTable <> "" Then
                ' The value is wrapped in braces that stay in the text; for example, FieldID Id
                ' and control text 5 give SELECT * FROM [Orders] WHERE [Id]={5}.
                Return "SELECT * FROM [" + MainTable + "] WHERE [" + FieldID + "]={" + v + "}"
            End If
            Return _SQL_Form
        End Get
        Set(ByVal value As String)
            _SQL_Form = value
        End Set
    End Property
    Private _SQL_Form As String

    Public Class Support
        Public Const Каталог As String = "Каталог_SUPPORT"
        Public Const Message As String = "Каталог_SUPPORT_Message"
    End Class
    Public Class Setting
        Public Const Main_Menu = "Setting_Main_Menu"
        Public Const Main_ConnectionStrings = "Setting_Main_ConnectionStrings"
        Public Const Main_Programs = "Setting_Main_Programs"
        Public Const Main_Words = "Setting_Main_Words"
        Public Const Main_Reports = "Setting_Main_Reports"
        Public Const Main_MenuProperties = "Setting_Main_MenuProperties"
        Public Const Main_Message = "Setting_Main_Message"
    End Class
  
    Public Class ВСЕ
        Public Const ВСЕ_Свойства = "ВСЕ_Свойства"
    End Class

    ''' <summary>
    ''' Returns the value of the first entry in INIT.AllProperties with this menu's MenuID and a
    ''' matching PropertyName. Under Option Compare Text that name match ignores case, so Width and
    ''' WIDTH find the same entry. If no entry matches, DefaultValue is returned.
    ''' </summary>
    Public Function GetProperty(ByVal PropertyName As String, ByVal DefaultValue As String) As String
        Dim prop = INIT.AllProperties.Find(Function(p) p.MenuID = Me.MenuID And p.PropertyName = PropertyName)
        If prop IsNot Nothing Then
            Return prop.PropertyValue
        End If
        Return DefaultValue
    End Function

End Class
