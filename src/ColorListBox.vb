''' <summary>
''' The Edit tab's appointment list: a ListBox that draws each item itself. Items added as text
''' come back from SelectedItem as a ColorListBoxItem, whose Text holds that text.
''' </summary>
Public Class ColorListBox
    Inherits ListBox

    'nothing supplies images, so rows are drawn as text only
    Public Property ShowImages As Boolean

#Region "Items"
    ''' <summary>
    ''' The text of one row: the date line and the file name, split by a line break.
    ''' </summary>
    Public Class ColorListBoxItem
        Public Text As String

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>
    ''' Wraps each text added into a ColorListBoxItem; Remove, Clear and Count are the ListBox's.
    ''' </summary>
    Public Class ColorListBoxItemCollection
        Inherits ObjectCollection

        Public Sub New(ByVal owner As ColorListBox)
            MyBase.New(owner)
        End Sub

        Public Shadows Function Add(ByVal item As Object) As Integer
            If TypeOf item Is String Then item = New ColorListBoxItem(item)
            Return MyBase.Add(item)
        End Function
    End Class

    Protected Overrides Function CreateItemCollection() As ObjectCollection
        Return New ColorListBoxItemCollection(Me)
    End Function

    Public Shadows ReadOnly Property Items As ColorListBoxItemCollection
        Get
            Return MyBase.Items
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Draws both lines of the item's text in its row, the selected row highlighted.
    ''' </summary>
    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        If e.Index < 0 OrElse e.Index >= MyBase.Items.Count Then Return
        e.DrawBackground()
        Using textBrush As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(MyBase.Items(e.Index).ToString(), e.Font, textBrush, e.Bounds)
        End Using
        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub
End Class
