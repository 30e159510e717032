Option Strict On
Option Explicit On 

Imports Microsoft.VisualBasic
Imports System.Globalization
Imports System.Resources

''' <summary>
''' Shared holder of the resource manager and culture used for all display text.
''' </summary>
Public Class Language

  Private Shared singletonInstance As Language
  Private _currentResource As ResourceManager
  Private _currentCulture As CultureInfo

  ''' <summary>
  ''' Created on first use. Until LoadLanguage runs there is no resource manager, so
  ''' GetDisplayText returns the key itself.
  ''' </summary>
  Shared Function GetSingleTonInstance() As Language
    If singletonInstance Is Nothing Then
      singletonInstance = New Language
    End If
    GetSingleTonInstance = singletonInstance
  End Function

  Friend Property CurrentCulture() As CultureInfo
    Get
      Return Me._currentCulture
    End Get
    Set(ByVal value As CultureInfo)
      Me._currentCulture = value
    End Set
  End Property

  Friend ReadOnly Property CurrentResource() As ResourceManager
    Get
      Return Me._currentResource
    End Get
  End Property

  ''' <summary>
  ''' Gets the DateFormat of the Current Culture
  ''' </summary>
  Friend ReadOnly Property DateFormat() As String
    Get
      ' Uses the thread's current culture, not CurrentCulture of this class.
      Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToString
    End Get
  End Property

  ''' <summary>
  ''' Gets the Language Resource File Used in Settings
  ''' </summary>
  Friend ReadOnly Property CurrentResourceLanguage() As String
    Get
      Return My.Settings.ResourceFile.ToString
    End Get
  End Property

  ''' <summary>
  ''' Initializes Application Language-Culture based on the Resource file in Settings
  ''' </summary>
  Private Sub InitializeLanguage()
    ' The culture name comes from settings. A name that is not a known culture throws here.
    Me._currentCulture = New CultureInfo(CurrentResourceLanguage)
    ' The base name must match the embedded applang resources in the assembly that contains
    ' frmMain.
    Me._currentResource = New ResourceManager("Training_Manager_4.applang", GetType(frmMain).Assembly)
  End Sub

  ''' <summary>
  ''' Get the Item-in this case a Button Or Tooltip or Menu-that is Translated
  ''' </summary>
  ''' <param name="resourceKey">Unique Translation button Or tooltip Or menu-
  ''' Name Of tooltip/button for Manual translation-example "tlbMoveDown"
  ''' Number for views-Num like "000024"</param>
  Public Function GetDisplayText(ByVal resourceKey As String) As String
    Try
      ' The key is only returned on an exception. A key that is missing from the resources gives
      ' Nothing.
      Return Me._currentResource.GetString(resourceKey, Me._currentCulture)
    Catch ex As Exception
      Return resourceKey
    End Try
  End Function

  Public Sub LoadLanguage()
    Call Me.InitializeLanguage()
  End Sub

End Class
