' Draws a rectangular outline from four borderless Label controls used as bars: index 0 is the top
' edge, 1 the right, 2 the bottom and 3 the left. aa_Make creates them on a parent once,
' aa_位置サイズ_Set places them from a box and a line width, and aa_Delete disposes them. Members that
' guard on the bars return False or do nothing while they are absent. The Left, Top, Width and
' Height properties read the bars directly and need aa_Make first.
Option Strict On
Option Explicit On

Public Class 五clsWakuwaku

    Const cOutSizeMin As Integer = 10
    Const cOutSizeMax As Integer = 4000

    Const cLineSizeMin As Integer = 2
    Const cLineSizeMax As Integer = 1000

    Private mBar(3) As Label
    Private mColor As Color = Color.Blue

    Private mLineWD As Integer = 3

    Private mWidth As Integer = 100
    Private mHeight As Integer = 100

    Private mLeft As Integer = 100
    Private mTop As Integer = 100

    ''' <summary>
    ''' Returns False without change while bars already exist. LineWidth is clamped to 2 to 1000,
    ''' and the colour is applied to all four bars.
    ''' </summary>
    Friend Function aa_Make(ByVal rParent As Control, ByVal rLineWD As Integer, ByVal rLineColor As Color) As Boolean

        '------------------------------------------
        If mBar(0) IsNot Nothing Then Return False
        '------------------------------------------

        gggbol = zzNewLabelMake(rParent, mBar(0), rLineColor)
        gggbol = zzNewLabelMake(rParent, mBar(1), rLineColor)
        gggbol = zzNewLabelMake(rParent, mBar(2), rLineColor)
        gggbol = zzNewLabelMake(rParent, mBar(3), rLineColor)

        Me.LineWidth = rLineWD

        Me.CurColor = rLineColor

        For pi As Integer = 0 To 3
            mBar(pi).Enabled = False
        Next

        Return True

    End Function

    Friend Function aa_Delete() As Boolean
        If mBar(0) Is Nothing Then Return False
        mBar(0).Dispose()
        mBar(0) = Nothing
        mBar(1).Dispose()
        mBar(1) = Nothing
        mBar(2).Dispose()
        mBar(2) = Nothing
        mBar(3).Dispose()
        mBar(3) = Nothing
        Return True
    End Function

    Private Function zzNewLabelMake(ByVal rParent As Control, ByRef lbl As Label, ByVal rLineColor As Color) As Boolean
        lbl = New Label
        With lbl
            .BorderStyle = BorderStyle.None
            .SetBounds(0, 0, 30, 30)
            .Text = ""
            .BackColor = rLineColor
            .AutoSize = False
            .Parent = rParent
        End With
        Return True
    End Function

    Friend Function aa_BringToFront() As Boolean

        If mBar(3) Is Nothing Then Return False

        For pi As Integer = 0 To 3
            mBar(pi).BringToFront()
        Next

        Return True

    End Function

    Friend Function aa_位置サイズ_Set(ByVal 左 As Integer, ByVal 上 As Integer, ByVal 幅 As Integer, ByVal 高 As Integer,
                                         Optional r特別なライン幅 As Integer = 0
                                         ) As Boolean

        If mBar(3) Is Nothing Then Return False

        Dim lw As Integer

        lw = r特別なライン幅
        ' The special width is used only when it is at least 1 and at most half the width and half
        ' the height; otherwise the stored line width applies.
        If lw < 1 Or lw > 幅 \ 2 Or lw > 高 \ 2 Then lw = mLineWD

        ' Width and height are raised to at least two line widths, so opposite bars touch rather
        ' than overlap. For 10, 20, 100, 50 with width 3, the bars are top (10,20,100,3), right
        ' (107,20,3,50), bottom (10,67,100,3) and left (10,20,3,50).
        Dim MIN幅高 As Integer = lw * 2
        Dim 幅h As Integer = CInt(IIf(幅 < MIN幅高, MIN幅高, 幅))
        Dim 高h As Integer = CInt(IIf(高 < MIN幅高, MIN幅高, 高))

        Dim l As Integer = 左
        Dim r As Integer = l + 幅h
        Dim L_R_R As Integer = r - lw
        Dim t As Integer = 上
        Dim b As Integer = t + 高h
        Dim t_B_B As Integer = b - lw

        ' Any SetBounds exception is swallowed, and the method still returns True.
        Try
            mBar(0).SetBounds(l, t, 幅h, lw)
            mBar(1).SetBounds(L_R_R, t, lw, 高h)
            mBar(2).SetBounds(l, t_B_B, 幅h, lw)
            mBar(3).SetBounds(l, t, lw, 高h)
        Catch ex As Exception

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Height comes from the right bar, because the top bar is only one line width tall.
    ''' </summary>
    Friend Function aa_位置サイズ_Get(ByRef 左 As Integer, ByRef 上 As Integer, ByRef 幅 As Integer, ByRef 高 As Integer) As Boolean

        If mBar(3) Is Nothing Then Return False

        左 = mBar(0).Left
        上 = mBar(0).Top
        幅 = mBar(0).Width
        高 = mBar(1).Height

        Return True

    End Function

    '========================================================================================
    '========================================================================================

    Friend ReadOnly Property Left() As Integer
        Get
            Return mBar(0).Left
        End Get
    End Property

    Friend ReadOnly Property Top() As Integer
        Get
            Return mBar(0).Top
        End Get
    End Property

    Friend ReadOnly Property Width() As Integer
        Get
            Return mBar(0).Width
        End Get
    End Property

    Friend ReadOnly Property Height() As Integer
        Get
            Return mBar(1).Height
        End Get
    End Property

    Friend Property Visible() As Boolean
        Get
            If mBar(3) Is Nothing Then Return False
            Return mBar(3).Visible
        End Get
        Set(value As Boolean)
            If mBar(3) IsNot Nothing Then
                For pi As Integer = 0 To 3
                    mBar(pi).Visible = value
                Next
            End If
        End Set
    End Property

    Friend Property LineWidth() As Integer
        Get
            Return mLineWD
        End Get
        Set(ByVal value As Integer)

            ' Values below 2 or above 1000 are clamped, and a new width takes effect at the next
            ' aa_位置サイズ_Set.
            mLineWD = Math.Max(cLineSizeMin, Math.Min(cLineSizeMax, value))

        End Set
    End Property

    Friend Property CurColor() As Color
        Get
            Return mColor
        End Get
        Set(ByVal Value As Color)
            ' The colour is kept even while no bars exist; when they do exist, all four are
            ' repainted.
            mColor = Value
            If mBar(3) Is Nothing = False Then
                For i As Integer = 0 To 3
                    Me.mBar(i).BackColor = mColor
                Next
            End If
        End Set
    End Property


End Class
