' Wraps a text box that holds two digits, a space, then more digits; DateText reads it without
' spaces, and the TextChanged handler reshapes every edit, rerunning on its own rewrites because
' each changed Text raises the event again.
Imports Microsoft.VisualBasic

Public Class TextBoxDate
    Public Property DateText() As String
        Get
            Return TextBox1.Text.Replace(" ", "")
        End Get
        Set(ByVal value As String)
            TextBox1.Text = OK.Frmt(value, 2, "0", False) + " "
        End Set
    End Property

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' A rewrite of the text puts the caret back at the start; the next key goes after the text.
        TextBox1.SelectionStart = TextBox1.Text.Length

        If TextBox1.Text.Length = 6 Then
            TextBox1.Text = TextBox1.Text.Replace(vbLf, "0")
        End If


        If TextBox1.Text.Length = 1 AndAlso TextBox1.Text = "0" Then
            TextBox1.Text = TextBox1.Text.Replace("0", vbNullChar)
            Return
        End If

        ' A typed non-digit is removed by cutting the last character, which is the newest one
        ' because the caret is kept at the end.
        If Not IsNumeric(TextBox1.Text.Replace(" ", "")) AndAlso TextBox1.Text.Length > 0 Then
            TextBox1.Text = TextBox1.Text.Substring(0, TextBox1.Text.Length - 1)
            Return
        End If

        ' A space in the second position, as in "5 3", means the separator came too early, so the
        ' last character is dropped.
        If TextBox1.Text.Length = 3 AndAlso TextBox1.Text.Chars(1) = " " Then

            TextBox1.Text = TextBox1.Text.Replace(vbLf, vbNullChar)

            TextBox1.Text = TextBox1.Text.Substring(0, TextBox1.Text.Length - 1)

            Return
        End If


        If TextBox1.Text.Length >= 3 Then
            TextBox1.Text = TextBox1.Text.Replace(vbLf, vbNullChar)

            ' After two digits the separator is inserted, so typing "123" becomes "12 3".
            If TextBox1.Text.Length = 3 AndAlso TextBox1.Text.Chars(2) <> " " Then
                TextBox1.Text = TextBox1.Text.Substring(0, 2) + " " + TextBox1.Text.Substring(2, TextBox1.Text.Length - 2)
            End If
            Return
        End If


    End Sub
End Class
