Imports Xunit

Public Class PlaceholderTests
End Class
