' Switches a set of panels as wizard pages, driven by a Previous and a Next button. Each
' WizardPage pairs a panel with optional button captions. Setting CurrentPage shows that page's
' panel, hides all others, sets both buttons and raises PageChange. Every slot must be filled
' through AddPanel or AddPanels before CurrentPage is first set. Nothing is shown until then.
' NextPage and PrevPage stop quietly at either end.
Imports System.Windows.Forms

Public Class WizardPage
    Public Panel As Panel
    Public PrevCaption As String
    Public NextCaption As String

    ''' <summary>
    ''' A caption left as Nothing means the button's default text; "-" means the button is hidden.
    ''' </summary>
    Public Sub New(ByRef Panel As Panel, Optional ByRef NextCaption As String = Nothing, Optional ByRef PrevCaption As String = Nothing)
        Me.Panel = Panel
        Me.PrevCaption = PrevCaption
        Me.NextCaption = NextCaption
    End Sub
End Class

Public Class WizardPages
    Public Event PageChange(ByVal NewPage As Integer, ByVal FromPage As Integer)

    Private btnPrev As Button
    Private btnNext As Button
    Private Pages() As WizardPage
    Private mCurrentPage As Integer

    ''' <summary>
    ''' The defaults are the button texts captured at construction; a page with no caption of its
    ''' own restores them.
    ''' </summary>
    Private DefPrevCaption, DefNextCaption As String

    Public Sub New(ByVal NumPages As Integer, ByRef PreviousButton As Button, _
      ByRef NextButton As Button)
        btnPrev = PreviousButton
        btnNext = NextButton
        DefPrevCaption = btnPrev.Text
        DefNextCaption = btnNext.Text

        ' Gives NumPages slots, indices 0 to NumPages - 1; with 3, the pages are 0, 1 and 2.
        ReDim Pages(NumPages - 1)
        mCurrentPage = 0
    End Sub

    ''' <summary>
    ''' Replaces whatever page is already in that slot; an index beyond the array throws.
    ''' </summary>
    Public Sub AddPanel(ByVal Index As Integer, ByRef Page As WizardPage)
        Pages(Index) = Page
    End Sub

    Public Sub AddPanel(ByVal Index As Integer, ByRef Panel As Panel)
        Pages(Index) = New WizardPage(Panel)
    End Sub

    ''' <summary>
    ''' Fills consecutive slots; StartIndex 1 with two pages fills slots 1 and 2.
    ''' </summary>
    Public Sub AddPanels(ByVal StartIndex As Integer, ByVal ParamArray PageArray() As WizardPage)
        Dim i As Integer = StartIndex
        Dim x As WizardPage

        For Each x In PageArray
            AddPanel(i, x)
            i += 1
        Next
    End Sub

    Public Property CurrentPage() As Integer
        Get
            Return mCurrentPage
        End Get
        Set(ByVal NewPage As Integer)
            ' The check runs before any state changes, so an out-of-range value leaves the page,
            ' panels and buttons as they were and raises no event.
            If NewPage < 0 Or NewPage > UBound(Pages) Then
                Throw New ArgumentException("Page number out of bounds")
            End If

            Dim OldPage As Integer = mCurrentPage
            mCurrentPage = NewPage

            ' Set panel visibility
            Dim i As Integer
            ' Every slot is dereferenced here, so a slot never filled makes this throw.
            For i = 0 To UBound(Pages)
                If i = mCurrentPage Then
                    Pages(i).Panel.Show()
                Else
                    Pages(i).Panel.Hide()
                End If
            Next

            ' Set previous button properties
            SetButton(btnPrev, DefPrevCaption, Pages(mCurrentPage).PrevCaption)

            ' Set next button properties
            SetButton(btnNext, DefNextCaption, Pages(mCurrentPage).NextCaption)


            ' Show/hide prev button
            If mCurrentPage = 0 Then btnPrev.Hide()

            ' Raise page change event
            RaiseEvent PageChange(mCurrentPage, OldPage)
        End Set
    End Property

    ''' <summary>
    ''' For strings, VB treats "" as equal to Nothing, so an empty caption also takes the first case
    ''' and restores the default text. Because the cases are checked in order, "-" is only reached
    ''' for non-empty captions.
    ''' </summary>
    Private Sub SetButton(ByRef btn As Button, ByRef DefCaption As String, ByRef NewCaption As String)
        Select Case NewCaption
            Case Nothing
                ' Set button to default caption, default visibility
                btn.Text = DefCaption
                btn.Show()
            Case "-"
                ' Set button to default caption, Hide button
                btn.Text = DefCaption
                btn.Hide()
            Case Else
                btn.Text = NewCaption
                btn.Show()
        End Select
    End Sub

    ''' <summary>
    ''' On the last page the setter throws ArgumentException, which is caught here, so the wizard
    ''' stays put and PageChange is not raised.
    ''' </summary>
    Public Sub NextPage()
        Try
            CurrentPage += 1
        Catch e As System.ArgumentException
            ' Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' On page 0 the same bounds check rejects -1, so nothing changes.
    ''' </summary>
    Public Sub PrevPage()
        Try
            CurrentPage -= 1
        Catch e As System.ArgumentException
            ' Do nothing
        End Try
    End Sub
End Class
