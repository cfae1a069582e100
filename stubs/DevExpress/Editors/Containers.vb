' Stand-in for the forms, containers, labels and buttons of DevExpress.XtraEditors (DevExpress WinForms):
' XtraForm (a Form), XtraUserControl, PanelControl and XtraScrollableControl (Panels), GroupControl
' (a GroupBox), SplitContainerControl (a SplitContainer), LabelControl (a Label), SimpleButton and
' DropDownButton (Buttons), ListBoxControl (a ListBox), PopupContainerControl and BarCodeControl.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Partial Public Class XtraForm
        Inherits Form

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class

    Partial Public Class XtraUserControl
        Inherits UserControl

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class

    Partial Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private fBorderStyle As BorderStyles = BorderStyles.Default

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property FireScrollEventOnMouseWheel As Boolean

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return fBorderStyle
            End Get
            Set(value As BorderStyles)
                fBorderStyle = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class XtraScrollableControl
        Inherits Panel

        Public Sub New()
            AutoScroll = True
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    ''' <summary>A panel with a caption (its Text).</summary>
    Partial Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property CaptionImageOptions As New GroupCaptionImageOptions
        ''' <summary>
        ''' ShowCaption, AppearanceCaption and CaptionImageOptions are only stored: the GroupBox
        ''' still draws Text as its caption, unlike DevExpress, where ShowCaption False hides the
        ''' caption.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Property FireScrollEventOnMouseWheel As Boolean
        Public Shadows Property BorderStyle As BorderStyles = BorderStyles.Default

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class GroupCaptionImageOptions
        Public Property Image As Image
    End Class

    ''' <summary>Two panels beside (Horizontal) or above each other with a splitter between them.</summary>
    Partial Public Class SplitContainerControl
        Inherits SplitContainer

        Private fFixedPanel As SplitFixedPanel = SplitFixedPanel.Panel1

        Public Property CollapsePanel As SplitCollapsePanel
        Public Shadows Property BorderStyle As BorderStyles = BorderStyles.Default

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                Dim room = If(Horizontal, Width, Height) - Panel2MinSize - SplitterWidth
                SplitterDistance = Math.Max(Panel1MinSize, Math.Min(value, room))
            End Set
        End Property

        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return fFixedPanel
            End Get
            Set(value As SplitFixedPanel)
                fFixedPanel = value
                MyBase.FixedPanel = CType(value, FixedPanel)
            End Set
        End Property
    End Class

    ''' <summary>A label whose font, colours and alignment come from Appearance.</summary>
    Partial Public Class LabelControl
        Inherits Label

        Private fAutoSizeMode As LabelAutoSizeMode = LabelAutoSizeMode.Default

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub(s, e) ApplyAppearance()
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Shadows Property BorderStyle As BorderStyles = BorderStyles.Default
        ''' <summary>
        ''' The line settings below are only stored and no line is drawn, unlike DevExpress, where
        ''' LineVisible draws a line beside the text with these settings.
        ''' </summary>
        Public Property LineVisible As Boolean
        Public Property LineLocation As LineLocation
        Public Property LineOrientation As LabelLineOrientation
        Public Property LineStyle As DashStyle
        Public Property LineColor As Color = Color.Empty
        Public Property ShowLineShadow As Boolean = True
        ''' <summary>
        ''' AllowHtmlString is only stored, so tags in Text show as plain characters, unlike
        ''' DevExpress, which formats HTML-like tags when it is True.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Property AllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return fAutoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                fAutoSizeMode = value
                ' Vertical turns AutoSize off here, so the label keeps its size; in DevExpress,
                ' Vertical keeps the width, wraps the text and grows the height to fit it.
                AutoSize = value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal
            End Set
        End Property

        Private Sub ApplyAppearance()
            Appearance.ApplyTo(Me)
            If Appearance.Options.UseTextOptions Then TextAlign = Appearance.GetContentAlignment()
        End Sub

        ''' <summary>A line of text taller than the label (AutoSizeMode None) is drawn cut to the label's bounds,
        ''' where a Label under Mono draws none.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If AutoSize OrElse Font.Height <= ClientSize.Height Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim a = CInt(TextAlign)
            Dim flags = If((a And &H444) <> 0, TextFormatFlags.Right, If((a And &H222) <> 0, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left)) Or
                If((a And &H70) <> 0, TextFormatFlags.VerticalCenter, If((a And &H700) <> 0, TextFormatFlags.Bottom, TextFormatFlags.Top))
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, flags)
        End Sub
    End Class

    ''' <summary>Image settings of a SimpleButton; its image is the button's Image.</summary>
    Partial Public Class SimpleButtonImageOptions
        Private ReadOnly fOwner As SimpleButton

        Friend Sub New(owner As SimpleButton)
            fOwner = owner
        End Sub

        Public Property Image As Image
            Get
                Return fOwner.Image
            End Get
            Set(value As Image)
                fOwner.Image = value
            End Set
        End Property

        Public Property Location As ImageLocation
            Get
                Return fOwner.ImageLocation
            End Get
            Set(value As ImageLocation)
                fOwner.ImageLocation = value
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return fOwner.ImageIndex
            End Get
            Set(value As Integer)
                fOwner.ImageIndex = value
            End Set
        End Property

        Public Property ImageToTextAlignment As ImageAlignToText
        Public Property ImageToTextIndent As Integer = -1
    End Class

    ''' <summary>A button whose font and colours come from Appearance and whose image may come from an ImageCollection.</summary>
    Partial Public Class SimpleButton
        Inherits Button

        Private fImageList As Object
        Private fImageIndex As Integer = -1
        Private fImageLocation As ImageLocation = ImageLocation.Default
        Private fAllowFocus As Boolean = True

        Public Sub New()
            ImageOptions = New SimpleButtonImageOptions(Me)
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
        Public Property ButtonStyle As BorderStyles = BorderStyles.Default

        ''' <summary>A button that the user cannot focus is left out of the Tab order.</summary>
        Public Property AllowFocus As Boolean
            Get
                Return fAllowFocus
            End Get
            Set(value As Boolean)
                ' Only TabStop follows AllowFocus here, so a click still focuses the button,
                ' unlike DevExpress, where AllowFocus False keeps the button from taking focus at
                ' all.
                fAllowFocus = value
                TabStop = value
            End Set
        End Property

        ''' <summary>An ImageCollection (or ImageList) that ImageIndex picks the image from.</summary>
        Public Shadows Property ImageList As Object
            Get
                Return fImageList
            End Get
            Set(value As Object)
                fImageList = value
                ShowListImage()
            End Set
        End Property

        Public Shadows Property ImageIndex As Integer
            Get
                Return fImageIndex
            End Get
            Set(value As Integer)
                fImageIndex = value
                ShowListImage()
            End Set
        End Property

        Private Sub ShowListImage()
            If fImageIndex < 0 Then Return
            Dim collection = TryCast(fImageList, ImageCollection)
            If collection IsNot Nothing AndAlso fImageIndex < collection.Images.Count Then Image = collection.Images(fImageIndex)
            Dim list = TryCast(fImageList, ImageList)
            If list IsNot Nothing AndAlso fImageIndex < list.Images.Count Then Image = list.Images(fImageIndex)
        End Sub

        Public Property ImageLocation As ImageLocation
            Get
                Return fImageLocation
            End Get
            Set(value As ImageLocation)
                fImageLocation = value
                Select Case value
                    Case ImageLocation.MiddleCenter
                        ImageAlign = ContentAlignment.MiddleCenter
                        TextImageRelation = TextImageRelation.Overlay
                    Case ImageLocation.TopCenter, ImageLocation.TopLeft, ImageLocation.TopRight, ImageLocation.AboveText
                        TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageLocation.MiddleRight, ImageLocation.AfterText
                        TextImageRelation = TextImageRelation.TextBeforeImage
                    Case Else
                        TextImageRelation = TextImageRelation.ImageBeforeText
                End Select
            End Set
        End Property
    End Class

    Partial Public Class DropDownButton
        Inherits SimpleButton
    End Class

    Partial Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Shadows Property BorderStyle As BorderStyles = BorderStyles.Default

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A bar code of its Text; the stand-in shows the code as text (the symbology is a setting).</summary>
    Partial Public Class BarCodeControl
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property Symbology As DevExpress.XtraPrinting.BarCode.BarCodeGeneratorBase
        Public Property AutoModule As Boolean
        Public Property BorderStyle As BorderStyles = BorderStyles.Default
        Public Property HorizontalTextAlignment As HorzAlignment = HorzAlignment.Default

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim flags = TextFormatFlags.VerticalCenter Or If(HorizontalTextAlignment = HorzAlignment.Center, TextFormatFlags.HorizontalCenter, If(HorizontalTextAlignment = HorzAlignment.Far, TextFormatFlags.Right, TextFormatFlags.Left))
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, flags)
        End Sub
    End Class

    ''' <summary>A panel that a PopupContainerEdit shows as its drop-down.</summary>
    Partial Public Class PopupContainerControl
        Inherits Panel
        Implements ISupportInitialize

        Public Shadows Property BorderStyle As BorderStyles = BorderStyles.Default

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
