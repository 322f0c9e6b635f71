Public Class HighlightPanel
    Inherits Panel

    Public Sub New()
        MyBase.New()
        ' All highlight panels must be stored so that other panels
        ' can be unhighlighted when one gets highlighted
        g_liPanels.Add(New WeakReference(Me))
        ' Set the highlight color default
        m_clrHighlight = Color.LightYellow
        m_fontTitle = New Font("Tahoma", 10, FontStyle.Bold)
        m_fontTitleHighl = New Font("Tahoma", 10, FontStyle.Bold Or FontStyle.Underline)
        m_fontDesc = New Font("Tahoma", 8, FontStyle.Regular)
        m_clrTitle = Color.Navy
        m_clrDesc = Color.Black

        m_bClicked = False
        m_aRelatedPanels = Nothing

        ' Both stamps start at construction time, so an enter in the same clock tick as
        ' construction is skipped.
        m_dtLastMouseEnter = Now
        m_dtTimeBeforeLast = Now

    End Sub

    Public Event MouseEntered(ByVal sender As Object)
    Public Event MouseLeft(ByVal sender As Object)
    Public Event MouseClicked(ByVal sender As Object)

    Private m_aRelatedPanels As HighlightPanel()
    Public Property RelatedPanels() As HighlightPanel()
        Get
            Return m_aRelatedPanels
        End Get
        Set(ByVal Value As HighlightPanel())
            m_aRelatedPanels = Value
        End Set
    End Property

    Private m_bClicked As Boolean
    Public Property Clicked() As Boolean
        Get
            Return m_bClicked
        End Get
        Set(ByVal Value As Boolean)
            m_bClicked = Value
        End Set
    End Property

    Private m_clrTitle As Color
    Public Property TitleColor() As Color
        Get
            Return m_clrTitle
        End Get
        Set(ByVal Value As Color)
            m_clrTitle = Value
        End Set
    End Property

    Private m_clrDesc As Color
    Public Property DescColor() As Color
        Get
            Return m_clrDesc
        End Get
        Set(ByVal Value As Color)
            m_clrDesc = Value
        End Set
    End Property

    Private m_liIcon As ImageList
    Public Property IconImageList() As ImageList
        Get
            Return m_liIcon
        End Get
        Set(ByVal Value As ImageList)
            m_liIcon = Value
        End Set
    End Property

    Private m_iIconIndex As Integer
    Public Property IconImageIndex() As Integer
        Get
            Return m_iIconIndex
        End Get
        Set(ByVal Value As Integer)
            m_iIconIndex = Value
        End Set
    End Property

    Private m_fontDesc As Font
    Public Property DescFont() As Font
        Get
            Return m_fontDesc
        End Get
        Set(ByVal Value As Font)
            m_fontDesc = Value
        End Set
    End Property

    Private m_fontTitle As Font
    Public Property TitleFont() As Font
        Get
            Return m_fontTitle
        End Get
        Set(ByVal Value As Font)
            m_fontTitle = Value
        End Set
    End Property

    Private m_fontTitleHighl As Font
    Public Property HighlightTitleFont() As Font
        Get
            Return m_fontTitleHighl
        End Get
        Set(ByVal Value As Font)
            m_fontTitleHighl = Value
        End Set
    End Property

    ' Image object used as the panel icon
    Private m_imIcon As Image
    Public Property Icon() As Image
        Get
            Return m_imIcon
        End Get
        Set(ByVal Value As Image)
            m_imIcon = Value
        End Set
    End Property

    ' Title to show on the panel
    Private m_sTitle As String
    Public Property Title() As String
        Get
            Return m_sTitle
        End Get
        Set(ByVal Value As String)
            m_sTitle = Value
        End Set
    End Property

    ' Description to show on the panel
    Private m_sDesc As String
    Public Property Description() As String
        Get
            Return m_sDesc
        End Get
        Set(ByVal Value As String)
            m_sDesc = Value
        End Set
    End Property

    ' Color of the panel when highlighted
    Private m_clrHighlight As Color
    Public Property HighlightColor() As Color
        Get
            Return m_clrHighlight
        End Get
        Set(ByVal Value As Color)
            m_clrHighlight = Value
        End Set
    End Property


    ' Image copy last taken from IconImageList
    Private m_imListIcon As Image

    ' Handle repaint events - paint the panel with the icon, title, and desc
    Private Sub HighlightPanelPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim graphic As Graphics = e.Graphics
        Dim brush As SolidBrush

        If Not IconImageList Is Nothing Then
            ' While an image list is set, every repaint overwrites Icon with the list entry, so an
            ' Icon assigned directly only shows when IconImageList is Nothing.
            If Not m_imListIcon Is Nothing Then
                m_imListIcon.Dispose()
            End If
            m_imListIcon = IconImageList.Images(IconImageIndex())
            Icon = m_imListIcon
        End If
        If Not Icon Is Nothing Then
            graphic.DrawImage(Icon, 0, 0)
        End If

        ' Draw the title and description
        Dim TitleFont As Font = Me.TitleFont
        ' Highlight state is kept only as the back color, so the underlined font is used exactly
        ' when IsHighlighted would return True.
        If Me.BackColor.Equals(HighlightColor) Then
            TitleFont = HighlightTitleFont
        End If

        brush = New SolidBrush(TitleColor)

        Dim imageH As Integer = 0
        Dim imageW As Integer = 0
        If Not Icon Is Nothing Then
            imageW = Icon.Width
            imageH = Icon.Height
        End If
        ' Titles wrap to the width left of the icon, less a 3-pixel gap. A 200-wide panel with a
        ' 32-wide icon wraps at 165 and draws from x = 35.
        Dim titleSize As SizeF = graphic.MeasureString(Title, TitleFont, Me.Width - imageW - 3)
        ' The title row is at least as tall as the icon, so the description starts below it. With
        ' a 32-pixel icon and a 16-pixel title, the description starts at y = 35.
        If imageH > titleSize.Height Then
            titleSize.Height = imageH
        End If
        graphic.DrawString(Title, TitleFont, brush, New RectangleF(New PointF(imageW + 3, 0), titleSize))

        ' Draw the description
        TitleFont = Me.DescFont
        brush.Color = DescColor
        ' The description spans the full panel width from x = 0 and takes the height left below
        ' the title row.
        graphic.DrawString(Description, TitleFont, brush, New RectangleF(0, titleSize.Height + 3, Me.Width(), Me.Height() - 3 - titleSize.Height))
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' An enter is skipped only when it and the two before it share the same clock reading. A
    ''' skipped event leaves both timestamps unchanged.
    ''' </summary>
    Private Sub HighlightPanelMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Ignore back-to-back mouse entered events
        If Now.Subtract(m_dtLastMouseEnter).TotalMilliseconds = 0.0 AndAlso _
        m_dtLastMouseEnter.Subtract(m_dtTimeBeforeLast).TotalMilliseconds = 0.0 _
        Then
            Exit Sub
        End If
        m_dtTimeBeforeLast = m_dtLastMouseEnter
        m_dtLastMouseEnter = Now

        Highlight()
    End Sub

    Public Sub Highlight()
        ' Make the panel have a highlighted background color
        Me.BackColor = HighlightColor
        ' Give the panel a border
        Me.BorderStyle = BorderStyle.FixedSingle
        ' Give the panel a special hand cursor
        Me.Cursor = Cursors.Hand

        ' Unhighlight all other panels
        If Not RelatedPanels Is Nothing Then
            Dim panel As HighlightPanel
            For Each panel In RelatedPanels
                ' Clicked panels stay highlighted. If RelatedPanels holds this panel and it is not
                ' clicked, it is unhighlighted again here.
                If panel.IsHighlighted() And Not panel.Clicked Then
                    panel.Unhighlight()
                End If
            Next
        End If

        ' Notify anybody listening to the mouse entered event
        RaiseEvent MouseEntered(Me)
    End Sub

    Dim m_dtLastMouseEnter As Date
    Dim m_dtTimeBeforeLast As Date

    Public Function IsHighlighted() As Boolean
        If (Me.BackColor.Equals(HighlightColor)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' IsHighlighted compares against HighlightColor, so a HighlightColor of Transparent would read
    ''' as highlighted after this runs.
    ''' </summary>
    Public Sub Unhighlight()
        ' Make the panel have a transparent background color
        Me.BackColor = Color.Transparent
        ' Remove the border from the panel
        Me.BorderStyle = BorderStyle.None
        ' Set the cursor back to the default
        Me.Cursor = Cursors.Arrow

        ' Notify anybody listening to the mouse left event
        RaiseEvent MouseLeft(Me)
    End Sub

    Public Sub ClearClicked()
        Clicked = False
        ' Only the flag and border are reset. The back color is left as it was.
        Me.BorderStyle = BorderStyle.None
    End Sub

    Public Sub UnhighlightIfNotClicked()
        If (Not Clicked) Then
            Unhighlight()
        End If
    End Sub

    'Handle mouse leaving the panel
    Private Sub HighlightPanelMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Leaving clears the color, border and cursor even on a clicked panel. Only the Clicked
        ' flag survives. A leave raised while the pointer is still inside (the border change of
        ' Highlight re-enters the panel under Mono) is not a leave.
        If ClientRectangle.Contains(PointToClient(Cursor.Position)) Then Exit Sub
        Unhighlight()
    End Sub

    Private Sub HighlightPanelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' This flag is set before the loop, so if RelatedPanels holds this panel, its own click is
        ' cleared at once.
        Clicked = True
        Me.BorderStyle = BorderStyle.FixedSingle

        ' Unclick all other panels
        If Not RelatedPanels Is Nothing Then
            Dim panel As HighlightPanel
            For Each panel In RelatedPanels
                If panel.Clicked Then
                    panel.ClearClicked()
                End If
            Next
        End If

        ' Notify anybody listening to the mouse clicked event
        RaiseEvent MouseClicked(Me)
    End Sub

    ''' <summary>
    ''' Weak references let panels in this list be garbage collected.
    ''' </summary>
    Private Shared g_liPanels As ArrayList = New ArrayList()
End Class
