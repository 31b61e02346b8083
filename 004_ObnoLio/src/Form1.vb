' Declares the Form1 class, which has no members of its own.
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToGenarateTable
Imports ObnoLio.SytaToFpDevice
Public Class Form1

End Class
