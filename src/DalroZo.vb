' Adds one private field to the partial class DalroZo, so each DalroZo instance gets its own
' Class_KTS object when it is constructed.
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports Microsoft.Office.Tools.Excel
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Excel = Microsoft.Office.Interop.Excel
Imports Office = Microsoft.Office.Core
Imports VB = Microsoft.VisualBasic
Partial Public Class DalroZo
    Private KTS As New Class_KTS

End Class
