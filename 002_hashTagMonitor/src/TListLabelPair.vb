''' <summary>
''' Pairs a Twitterizer list with a label copied from its name when constructed; ToString returns
''' that label.
''' </summary>
Public Class TListLabelPair
    Public List As Twitterizer.TwitterList
    Public Label As String

    Public Sub New(tNList As Twitterizer.TwitterList)
        List = tNList
        Label = tNList.Name
    End Sub

    Public Overrides Function ToString() As String
        Return Label
    End Function

End Class
