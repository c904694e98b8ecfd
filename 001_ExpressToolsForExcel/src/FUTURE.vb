''' <summary>
''' Holds parameterless macro procedures, and SelectAllValidations is the only one with statements:
''' it switches to resume-next error handling and reports any nonzero error number with its
''' description in a message box.
''' </summary>
Module FUTURE


    Sub FormatUnprotected()

    End Sub

    Sub AddComments()

    End Sub

    Sub CommentTestGenerator()

    End Sub

    Sub printcommentsbycolumn()
    End Sub
    Sub ListComms()

    End Sub

    Sub CommentPopulateSelection()

    End Sub
    Sub CommentPopulateText()

    End Sub

    Sub CommentRemoveUserName()

    End Sub

    Sub FitComments()

    End Sub
    Sub FitComments2()


    End Sub

    Sub FillComments()

    End Sub
    Sub CommentsSelectAll()


    End Sub


    Sub SelectAllValidations()
        On Error Resume Next
        ' The message puts the procedure's label on the first line, then uses vbLf to start a
        ' second line with the error number and description separated by a space.
        If Err.Number <> 0 Then
            MsgBox("SelectAllValidationss" & vbLf & Err.Number & " " & Err.Description)
        End If
    End Sub

    Sub pastespecialcomments()

    End Sub

    Sub dumbo()
    End Sub

    Sub toggle_comment_indicator()

    End Sub

    Sub Tester3()
    End Sub

    Sub DeleteInvalidCellReference()
    End Sub

    Sub DeleteInvalidLink()
    End Sub

    Sub Macro2()
    End Sub

    Sub ClearNumberConstants()
    End Sub

    Sub ClearConstants()
    End Sub

    Sub Formulas_to_Values()
    End Sub

    Sub chkAllNumeric()
    End Sub

    Sub chkNumeric()

    End Sub

    Sub ClearNumberConstants2()
    End Sub

End Module
