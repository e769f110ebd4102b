Namespace BriviRen
''' <summary>
''' Pairs an integer code with display text; both are set only by the constructor, since no member
''' changes them afterwards.
''' </summary>
Public Class clsCboListItem

   Private m_intValue As Integer
   Private m_strDisplay As String

   Public Sub New(ByVal intValue As Integer, ByVal strDisplay As String)
      m_intValue = intValue
      m_strDisplay = strDisplay
   End Sub

   Public ReadOnly Property Value() As Integer
      Get
         ' Assigning to the property name sets its return value, as in Display and ToString.
         Value = m_intValue
      End Get
   End Property

   Public ReadOnly Property Display() As String
      Get
         Display = m_strDisplay
      End Get
   End Property

   ''' <summary>
   ''' Controls and string conversions that call ToString show the code and text together, while the
   ''' Display property returns the text alone.
   ''' </summary>
   Public Overrides Function ToString() As String
      ' Example: code 3 with text "Idle" shows "3 - Idle"; Nothing as text gives "3 - ".
      ToString = m_intValue.ToString & " - " & m_strDisplay
   End Function

End Class
End Namespace
