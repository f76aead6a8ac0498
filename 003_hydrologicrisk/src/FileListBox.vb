' A list box that shows the bare names of the files in one folder that match a wildcard filter.
' The constructor and every setter of Path, Filter or Pattern rebuild the list at once, so the
' shown names always follow the latest folder and filter. Filter and Pattern are two names for the
' same field.
Imports System.IO
Imports System

Public Class FileListBox
            Inherits ListBox

    Private m_path As String
    Private m_filter As String

    Public Sub New(ByVal Path As String, ByVal Filter As String)
        m_path = Path
        m_filter = Filter

        UpdateList()
    End Sub

    Private Sub UpdateList()
        ' BeginUpdate holds back repainting until EndUpdate, so the clear and the refill appear as
        ' one change.
        Me.BeginUpdate()

        Me.Items.Clear()
        ' Directory.GetFiles throws if the folder does not exist, so a bad Path fails here,
        ' including from a setter.
        Dim fi As String() = Directory.GetFiles(m_path, m_filter)

        For Each Fn As String In fi
            Me.Items.Add(System.IO.Path.GetFileName(Fn))
        Next

        Me.EndUpdate()
    End Sub

    Public Property Path As String
        Set(ByVal Value As String)
            m_path = Value
            UpdateList()
        End Set
        Get
            Return m_path
        End Get
    End Property


    Public Property Filter As String
        Set(ByVal Value As String)
            m_filter = Value
            UpdateList()
        End Set
        Get
            Return m_filter
        End Get
    End Property

    Public Property Pattern As String
        Set(ByVal Value As String)
            m_filter = Value
            UpdateList()
        End Set
        Get
            Return m_filter
        End Get
    End Property

    ''' <summary>
    ''' Because this is declared Shadows, it only runs through a FileListBox reference; a call made
    ''' through a Control reference runs the base Refresh.
    ''' </summary>
    Public Shadows Sub Refresh()
        Me.BeginUpdate()

        Me.Items.Clear()
        Dim fi As String() = Directory.GetFiles(m_path, m_filter)

        For Each Fn As String In fi
            Me.Items.Add(System.IO.Path.GetFileName(Fn))
        Next

        Me.EndUpdate()
    End Sub
End Class
