Partial Class DividendSet

End Class
