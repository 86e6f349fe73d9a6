Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' The shared CSS that each page writes into its head: the rules for its containers, title and line.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & Environment.NewLine &
                ".outerPageContainer { width: 100%; }" & Environment.NewLine &
                ".mainPanel { background-color: #ffffff; }" & Environment.NewLine &
                ".innerPageContainer { margin: 0 auto; }" & Environment.NewLine &
                ".paddingContainer { padding: 20px; }" & Environment.NewLine &
                ".title { font-size: 16px; font-weight: bold; }" & Environment.NewLine &
                ".line { border-bottom: 1px solid #999999; margin: 6px 0 12px 0; }" & Environment.NewLine &
                "</style>"
        End Function

    End Class

End Namespace
