Imports System.Reflection

''' <summary>
''' Drives Form1 as a user does: opens it, sets its controls and closes the message boxes it shows.
''' </summary>
Module Ui
    ''' <summary>
    ''' Creates and shows Form1, which runs its Load as at the program's start.
    ''' </summary>
    Function Open() As Form1
        Dim f As New Form1()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Picks the series and tool; enters the depth and presses 深さチェック, and picks the material, when given.
    ''' </summary>
    Function Ready(series As String, tool As String, Optional depth As String = Nothing, Optional material As String = Nothing) As Form1
        Dim f = Open()
        Select Case series
            Case "MMTS" : f.Radiots.Checked = True
            Case "MMTM" : f.Radiotm.Checked = True
            Case Else : f.Radiotu.Checked = True
        End Select
        f.cmb_mneji.SelectedItem = tool
        If depth Is Nothing Then Return f
        f.txt_hukasa.Text = depth
        f.Button1.PerformClick()
        If material IsNot Nothing Then f.cmb_hzai.SelectedItem = material
        Return f
    End Function

    ''' <summary>
    ''' Runs act while a timer closes each message box it shows; returns their texts in order.
    ''' </summary>
    Function Messages(act As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each w In Application.OpenForms.Cast(Of Form)().ToList()
                                   Dim text = w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   If text IsNot Nothing Then
                                       seen.Add(text.GetValue(w))
                                       w.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        t.Dispose()
        Return seen
    End Function

    ''' <summary>
    ''' The NC text's blocks.
    ''' </summary>
    Function Blocks(f As Form1) As String()
        Return f.rtxt_main.Text.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Module
