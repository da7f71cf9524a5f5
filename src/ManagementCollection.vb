''' <summary>
''' Inside ValsaRen an unqualified ManagementCollection refers to this empty class, not the
''' System.Management type.
''' </summary>
Class ManagementCollection
End Class
