''' <summary>
''' Reads the Settings table by key; a key with no row gives Nothing.
''' </summary>
Friend Class Settings
    Private _db As DataContext = DataContextFactory.GetDataContext()

    Default Public ReadOnly Property Item(key As SettingsKeys) As String
        Get
            Dim name As String = key.ToString()
            Return _db.Settings.Where(Function(s) s.Key = name).Select(Function(s) s.Value).FirstOrDefault()
        End Get
    End Property
End Class
