Imports System.Windows.Forms
Imports System.Collections.IComparer

''' <summary>
''' Values follow the IComparer sign convention of negative, zero and positive.
''' </summary>
Public Enum CompareResult
    FirstIsSmallerThanSecond = -1
    FirstIsEqualToSecond = 0
    FirstIsBiggerThanSecond = 1
End Enum


Public Enum ListViewColumnType
    Text = 1
    Numeric = 2
    [Date] = 3
    AutoDetect = 4
End Enum
