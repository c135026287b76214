Namespace Common

''' <summary>
''' Locations of the files and folder used in this application.
''' </summary>
''' <remarks></remarks>
Public Class Locations

    ''' <summary>
    ''' Shared fields initialise in declaration order, so each path must come after the ones it
    ''' combines. Moving Settings or Data above Application would pass Nothing to Path.Combine,
    ''' which throws.
    ''' </summary>
    Public Class Path

        ''' <summary>
        ''' The path to the application.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Application As String = System.Windows.Forms.Application.StartupPath

        ''' <summary>
        ''' The path to the settings folder.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Settings As String = System.IO.Path.Combine(Application, "Settings")

        ''' <summary>
        ''' The path to the data folder.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Data As String = System.IO.Path.Combine(Application, "Data")

        ''' <summary>
        ''' The path to the images folder.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Images As String = System.IO.Path.Combine(Data, "Images")

    End Class

    ''' <summary>
    ''' All four files sit in the Settings folder, not in Data. For example, Inbox resolves to the
    ''' startup folder plus Settings\Inbox.txt. Reading any field here first initialises Path.
    ''' </summary>
    Public Class File

        ''' <summary>
        ''' The configuration settings file.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Settings As String = System.IO.Path.Combine(Path.Settings, "Settings.ini")

        ''' <summary>
        ''' The inbox file which holds the messages.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Inbox As String = System.IO.Path.Combine(Path.Settings, "Inbox.txt")

        ''' <summary>
        ''' The friends file which holds the friends.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Friends As String = System.IO.Path.Combine(Path.Settings, "Friends.txt")

        ''' <summary>
        ''' The blacklist file which holds the blacklisted users.
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Blacklist As String = System.IO.Path.Combine(Path.Settings, "Blacklist.txt")

    End Class

End Class

End Namespace
