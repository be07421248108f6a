Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
''' <summary>
''' Each UpdateItems call adds one row at (x, y): a panel holding a square picture and a label.
''' </summary>
Public Class CustomListBox
    'public variables for control usage
    Public label As Label
    Public pic As PictureBox
    Public panel As Panel
    Public itemID As String
    Public itemCollection As Collection =  New Collection
    Public bgColor As Color
    Public txtEnterColor As Color =  Color.FromArgb(80, 80, 80)
    Public txtColor As Color = color.FromArgb(150, 150, 150)
    Public bgEntercolor As Color = Color.FromArgb(230, 230, 230)
    Public x As Integer
    Public y As Integer
    Public paddingInt As Integer
    Public itemHeight As Integer = 40
    Public image As Image = My.Resources.frame

    
    'custom events 
    'Item_Clicked Event used to trigger reaction to ONLY left clicked mouse events 
    Public Event Item_Clicked()

#Region "Properties"
    Private Property ItemBackColor As Color
        Get
            Return Me.BackColor
        End Get
        Set(value As Color)
            bgColor = value
        End Set
    End Property
    Private Property ItemPadding As Padding
        Get
            Return Me.Padding
        End Get
        Set(value As Padding)
            Me.Padding = value
        End Set
    End Property
    Public Property HoverBackColor As Color
        Get
            Return bgEntercolor
        End Get
        Set(value As Color)
            bgEntercolor = value
        End Set
    End Property

    ''' <summary>
    ''' Only rows added after this set show the new image.
    ''' </summary>
    Public Property ItemImage As Image
        Get
            Return image
        End Get
        Set(value As Image)
            image = value
        End Set
    End Property

    Public Property HoverTextColor As Color
        Get
            Return txtEnterColor
        End Get
        Set(value As Color)
            txtEnterColor = value
        End Set
    End Property

    Public Property TextColor As Color

        Get
            Return txtColor
        End Get
        Set(value As Color)
            txtColor = value
        End Set
    End Property

    Public Property TrueItemHeight As Integer
        Get
            Return itemHeight
        End Get
        Set(value As Integer)
            itemHeight = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' updates the items on the custom control. . .
    ''' </summary>
    ''' <param name="filename">name linked to the file</param>
    ''' <param name="information">information that would be seen on the custom listbox</param>
    ''' <remarks></remarks>
    Public Sub UpdateItems(ByVal filename As String, ByVal information As String)
        'added because if not, indexoutofbounds error
        itemCollection.Clear()

        'adds information into an item collection
        itemCollection.Add(information)


        ' Because of the Clear above, itemCollection only ever holds the latest information, so
        ' this loop runs once; rows from earlier calls stay in Controls.
        For Each myString As String In itemCollection
            'initializes label and pic
            label = New Label
            pic = New PictureBox
            panel = New Panel

            '----------------'
            'pic properties' width happens to be its height
            'By creating it as a square, width and height is the same
            With pic
                .Width = itemHeight
                .Height = itemHeight
                .SizeMode = PictureBoxSizeMode.Zoom
                .Image = image
            End With
            '----------------'
            'label properties' 
            With label


                .BackColor = bgColor
                .ForeColor = txtColor
                ' The label starts at Left = itemHeight, right of the picture, and fills the rest:
                ' with Width 148 and itemHeight 40 it is 108 wide at x = 40.
                .Width = Me.Width - itemHeight
                .Height = itemHeight
                ' Item_Enter copies this Tag into itemID.
                .Tag = filename
                .Padding = ItemPadding

                'text and textstyle properties
                .Text = information & vbNewLine & filename
                .Left = itemHeight
                .TextAlign = ContentAlignment.MiddleLeft

                'AddHandlers because no easier way to manage, 
                'though I can use lambda expressions for these 3 as they only involve 2 lines of code
                AddHandler label.MouseEnter, AddressOf Item_Enter
                AddHandler label.MouseLeave, AddressOf Item_Leave
                ' Wired to MouseUp, so Item_Clicked fires when the button is released over a
                ' label.
                AddHandler label.MouseUp, AddressOf Item_MouseUp    
            End With
            '----------------'
            With panel
                ' Location is relative to the scrolled view, so the scroll offset is added.
                .Location = New Point(x + AutoScrollPosition.X, y + AutoScrollPosition.Y)

                'a lazy way to prevent the panel from hogging up too much space
                'otherwise, the listbox WOULD be scrollable even if they are not many items in it.
                .Width = Me.Width - 2
                .Height = itemHeight
                'because the control only contains 2 controls, I can add it like this!
                .Controls.Add(pic)
                .Controls.Add(label)

                ' y is never reset, so each call stacks below the last; with itemHeight 40 and
                ' paddingInt 5, the second row starts at y = 45.
                y += .Height + paddingInt
            End With
            
            Me.Controls.Add(panel)
        Next
    End Sub

#Region "Subs"
    ''' <summary>
    ''' itemID is set on hover, not on click; Item_Clicked listeners read it, relying on the pointer
    ''' having entered the clicked label first.
    ''' </summary>
    Private Sub Item_Enter(ByVal sender As Label, ByVal e As System.EventArgs)
        sender.BackColor = bgEntercolor
        sender.ForeColor = txtEnterColor
        'changes the itemID dimension as mentioned at the top, that can be used when the user clicks an item.
        'this dimension will hold the NAME linked to the ITEM selected by the user.
        itemID = sender.Tag
    End Sub
    Private Sub Item_Leave(ByVal sender As Label, ByVal e As System.EventArgs)
        sender.BackColor = bgColor
        sender.ForeColor = txtColor
    End Sub
    Private Sub Item_MouseUp(ByVal sender As Label, ByVal e As System.Windows.Forms.MouseEventArgs)
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left
                ' The event has no arguments; handlers get the selected file name from itemID.
                RaiseEvent Item_Clicked()
        End Select

    End Sub
#End Region
End Class
