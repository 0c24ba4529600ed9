' Stand-in for the phone SDK's picture chooser: the desktop's OpenFileDialog does the choosing.
Namespace Microsoft.WindowsMobile.Forms

    ''' <summary>
    ''' Only NameDescending is defined in this stub, unlike the phone SDK's SortOrder, which also
    ''' offers NameAscending and the date orders.
    ''' </summary>
    Public Enum SortOrder
        NameDescending
    End Enum

    Public Class SelectPictureDialog
        Implements IDisposable

        Private ReadOnly m_Dialog As New OpenFileDialog
        Public Owner As Form
        ' The desktop dialog keeps its own order.
        Public SortOrder As SortOrder

        Public Property Title() As String
            Get
                Return m_Dialog.Title
            End Get
            Set(ByVal value As String)
                m_Dialog.Title = value
            End Set
        End Property

        Public Property InitialDirectory() As String
            Get
                Return m_Dialog.InitialDirectory
            End Get
            Set(ByVal value As String)
                m_Dialog.InitialDirectory = value
            End Set
        End Property

        Public Property Filter() As String
            Get
                Return m_Dialog.Filter
            End Get
            Set(ByVal value As String)
                m_Dialog.Filter = value
            End Set
        End Property

        Public ReadOnly Property FileName() As String
            Get
                Return m_Dialog.FileName
            End Get
        End Property

        Public Function ShowDialog() As DialogResult
            Return m_Dialog.ShowDialog(Owner)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Dialog.Dispose()
        End Sub

    End Class

End Namespace
