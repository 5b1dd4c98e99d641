' Stand-in for DevComponents.DotNetBar (a commercial ribbon library that no registry serves):
' a RibbonBar shows its items as plain buttons and text boxes, with only the members the
' project's forms call.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
    End Enum

    Public Enum eButtonImageListSelection
        NotSet
    End Enum

    Public Enum eImagePosition
        Top
    End Enum

    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
    End Class

    ''' <summary>
    ''' An item of a RibbonBar; the control that shows it is added to the bar with the item.
    ''' </summary>
    Public MustInherit Class BaseItem
        Public Property Name As String
        Public MustOverride ReadOnly Property Control As Control

        Public Overridable Property Text As String
            Get
                Return Control.Text
            End Get
            Set(value As String)
                Control.Text = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return Control.Enabled
            End Get
            Set(value As Boolean)
                Control.Enabled = value
            End Set
        End Property
    End Class

    Public Class ButtonItem
        Inherits BaseItem
        Private ReadOnly mButton As New Button With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        Public Event Click As EventHandler
        Public Property ImageListSizeSelection As eButtonImageListSelection
        Public Property SubItemsExpandWidth As Integer

        Public Sub New()
            AddHandler mButton.Click, Sub(s, e) RaiseClick()
        End Sub

        Public Overrides ReadOnly Property Control As Control
            Get
                Return mButton
            End Get
        End Property

        Public Property Image As Image
            Get
                Return mButton.Image
            End Get
            Set(value As Image)
                mButton.Image = value
            End Set
        End Property

        ''' <summary>
        ''' Whatever is assigned, this stub always reports Top and always places the image above the
        ''' text. Real DotNetBar keeps and applies the assigned position.
        ''' </summary>
        Public Property ImagePosition As eImagePosition
            Get
                Return eImagePosition.Top
            End Get
            Set(value As eImagePosition)
                mButton.TextImageRelation = TextImageRelation.ImageAboveText
            End Set
        End Property

        Public Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class TextBoxItem
        Inherits BaseItem
        Private ReadOnly mTextBox As New TextBox With {.Width = 120}

        Public Overrides ReadOnly Property Control As Control
            Get
                Return mTextBox
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return mTextBox.Text
        End Function
    End Class

    Public Class BaseItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)
        Private ReadOnly mOwner As Control

        Public Sub New(owner As Control)
            mOwner = owner
        End Sub

        ''' <summary>
        ''' Only insertion is handled here. Removing an item leaves its control on the bar in this
        ''' stub, unlike DotNetBar, where a removed item is no longer shown.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            mOwner.Controls.Add(item.Control)
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each i As BaseItem In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class RibbonBar
        Inherits FlowLayoutPanel
        Public ReadOnly Property Items As BaseItemCollection
        Public Property AutoOverflowEnabled As Boolean
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property BackgroundMouseOverStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public ReadOnly Property TitleStyleMouseOver As New ElementStyle

        Public Sub New()
            Items = New BaseItemCollection(Me)
            WrapContents = False
        End Sub
    End Class

End Namespace
