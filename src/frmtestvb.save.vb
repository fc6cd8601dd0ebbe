Partial Friend Class frmtestvb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the story into SavedSTYString in the STY layout that OpenSTYFile reads back. Runs
    ''' after BoldSave, which has filled this form's matter and position lists; Module1's
    ''' Savestyfile writes the position lists from Module1's copies, so they are handed over first;
    ''' the parameters of frmSaveParam are passed to it.
    ''' </summary>
    Private Sub SaveFile()
        Module1.BoldPosString = BoldPosString
        Module1.italicPosString = italicPosString
        Module1.subPosString = subPosString
        Module1.supPosString = supPosString
        Module1.RomePosString = RomePosString
        SavedSTYString = Savestyfile(StoryCode, Author, GetALLHeadings(), RichMatterWithBoldTags, Val(Version), txtCols.Text, Author, txtWords.Text, Len(text1.Text), DateOfArrival, Source, txtdepth.Text, text1.Lines.Length, "0", KeywordsVal, RefrencesVal, PriorityVal, CategoryVal, SubcatVal)
    End Sub

End Class
