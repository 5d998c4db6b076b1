''' <summary>
''' Shows one of eight help layouts, chosen by m_ipan. Callers set m_ipan before the form loads.
''' AggiornaPannelli then moves the matching control among p_1 to p_8 into view and parks the rest
''' off-screen. Escape or Enter closes the window.
''' </summary>
Public Class SchemaAiuto
    Private m_load As Boolean = False
    ''' <summary>
    ''' Valid values are 1 to 8; any other value, including the default 0, leaves every control
    ''' off-screen.
    ''' </summary>
    Public m_ipan As Integer
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Sub New()
        Me.InitializeComponent()
        MideVan.WGui.ScalaFontDpi(Me, 96)
    End Sub

    ''' <summary>
    ''' Every control is first moved to (-1000, -1000), so a repeated call after changing m_ipan
    ''' never leaves an earlier choice showing.
    ''' </summary>
    Public Sub AggiornaPannelli()
        p_1.Location = New Point(-1000, -1000)
        p_2.Location = New Point(-1000, -1000)
        p_3.Location = New Point(-1000, -1000)
        p_4.Location = New Point(-1000, -1000)
        p_5.Location = New Point(-1000, -1000)
        p_6.Location = New Point(-1000, -1000)
        p_7.Location = New Point(-1000, -1000)
        p_8.Location = New Point(-1000, -1000)
        Select Case m_ipan
            Case 1
                p_1.Location = New Point(12, 12)
            Case 2
                p_2.Location = New Point(12, 12)
            Case 3
                p_3.Location = New Point(12, 12)
            Case 4
                p_4.Location = New Point(12, 12)
            Case 5
                p_5.Location = New Point(12, 12)
            Case 6
                p_6.Location = New Point(12, 12)
            Case 7
                p_7.Location = New Point(12, 12)
            Case 8
                p_8.Location = New Point(12, 12)

        End Select


    End Sub

    Private Sub SchemaAiuto_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Then
            Me.Close()
        End If

    End Sub

    Private Sub SchemaAiuto_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The load handler reads m_ipan only here, so it must be set before the form is shown.
        Me.Size = New Size(370, 175)
        AggiornaPannelli()



    End Sub


End Class
