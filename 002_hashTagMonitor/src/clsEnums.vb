Public Module clsEnums
    ''' <summary>
    ''' Kinds of words in a tweet, with the values of twtTweetWord's WORD_ constants.
    ''' </summary>
    Public Enum TWordTypes
        tUserName = twtTweetWord.WORD_USER
        tHashTag = twtTweetWord.WORD_HASHTAG
    End Enum
End Module
