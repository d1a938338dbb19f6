' Stand-in for MelbeviaCommon.DBSettings from the maker's shared library, which no registry serves.
' LicenseEntryForm only keeps it (field mDBSettings); no member of it is called.
Public Class DBSettings
End Class
