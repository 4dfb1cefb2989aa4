''' <summary>
''' Holds program-wide state as public module fields, which any form reads and writes without
''' qualifying the module name, as HelpForm does with appVer. The initial values set here last for
''' the run unless code changes them, and every reader sees the most recent write, since no field
''' has a per-form copy. Several fields start with no value, so code must assign them before it uses
''' their members.
''' </summary>
Module modVariables
    ''' <summary>
    ''' One ImageList instance is created at startup and shared, so images added from one place are
    ''' visible, by index, to every control that uses this list.
    ''' </summary>
    Public imgs As ImageList = New ImageList
    ''' <summary>
    ''' Starts at 0 and is shared by all code, so any change made in one place affects every later
    ''' reader.
    ''' </summary>
    Public imgIndexSection As Integer = 0

    ''' <summary>
    ''' HelpForm appends this text to the end of its version label, so the label's designer text
    ''' should end where the version is meant to begin.
    ''' </summary>
    Public appVer As String = "0.3.2"
    ''' <summary>
    ''' Numeric form of appVer: 32 is "0.3.2" with the dots removed. The two must be changed
    ''' together when the version changes, or comparisons on the number will disagree with the shown
    ''' text.
    ''' </summary>
    Public appVerInt As Integer = 32

    ''' <summary>
    ''' Not initialised, so it is Nothing until some code assigns a drive, and string operations on
    ''' it before then will fail.
    ''' </summary>
    Public selectedDriveLetter As String
    ''' <summary>
    ''' Both variables are declared on one line and both start as Nothing, so each needs its own
    ''' assignment before use.
    ''' </summary>
    Public allGamesIniPath, iniAllGamesFile As String

    ''' <summary>
    ''' Starts False and remains set once code sets it, until code explicitly resets it.
    ''' </summary>
    Public duplicatesFound As Boolean = False

    ''' <summary>
    ''' Kept as a single string literal in the module, so it is available without reading any file
    ''' from disk.
    ''' </summary>
    Public noBoxArtImage As String = "iVBORw0KGgoAAAANSUhEUgAAALcAAAD/CAMAAACEu7esAAAAAXNSR0IArs4c6QAAAARnQU1BAACxjwv8YQUAAAMAUExURQAAAAEBAQICAgMDAwQEBAUFBQYGBgcHBwgICAkJCQsLCwwMDA0NDQ4ODg8PDxAQEBERERISEhMTExQUFBUVFRYWFhcXFxgYGBkZGRoaGhsbGxwcHB0dHR4eHh8fHyEhISIiIiMjIyQkJCUlJSYmJicnJygoKCkpKSoqKisrKywsLC0tLS4uLi8vLzAwMDExMTIyMjMzMzQ0NDU1NTY2Njc3Nzg4ODk5OTo6Ojs7Oz09PT4+Pj8/P0BAQEFBQUJCQkNDQ0REREVFRUZGRkdHR0hISElJSUpKSktLS0xMTE1NTU5OTk9PT1BQUFFRUVJSUlNTU1RUVFVVVVZWVldXV1hYWFlZWVpaWltbW1xcXF1dXV5eXl9fX2BgYGFhYWJiYmNjY2RkZGVlZWZmZmdnZ2hoaGlpaWpqamtra2xsbG1tbW5ubm9vb3BwcHFxcXJycnNzc3R0dHV1dXZ2dnd3d3h4eHl5eXp6ent7e3x8fH19fX5+fn9/f4CAgIGBgYKCgoODg4SEhIaGhoeHh4iIiImJiYqKiouLi4yMjI2NjY6OjpCQkJGRkZKSkpOTk5SUlJWVlZaWlpeXl5iYmJmZmZqampubm5ycnJ2dnZ6enp+fn6CgoKGhoaKioqOjo6SkpKWlpaampqenp6ioqKmpqaqqqqurq6ysrK2tra6urq+vr7CwsLGxsbKysrOzs7S0tLW1tba2tre3t7i4uLm5ubq6uru7u7y8vL6+vr+/v8DAwMHBwcLCwsPDw8TExMXFxcbGxsfHx8jIyMnJycrKysvLy8zMzM3Nzc7Ozs/Pz9DQ0NHR0dLS0tPT09TU1NXV1dbW1tfX19jY2NnZ2dra2tvb29zc3N3d3d7e3t/f3+Dg4OHh4eLi4uPj4+Tk5OXl5ebm5ufn5+jo6Onp6erq6uvr6+zs7O3t7e7u7u/v7/Dw8PHx8fLy8vPz8/T09PX19fb29vf39/j4+Pn5+fr6+vv7+/z8/P39/f7+/v///wAAAAAAAAAAAAAAAAAAAAAAAAU1A+QAAAAJcEhZcwAACxIAAAsSAdLdfvwAAAAYdEVYdFNvZnR3YXJlAHBhaW50Lm5ldCA0LjEuNv1OCegAAArPSURBVHhe7Zx3lFXVFcaPRCWRFsJYAgbEqEEMiEpQUBCDoBBjYkVNQdAktJBoRgxIUzCIgEAo0iQhUpQSKRqq0ofeAkNxgKGEGIjAQCh+/2XvffYt7zkz/3Bn5a6V/Vtr1vnOvm/e/d4t59x3937XGYZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZh/G/4hrZpo8/avNnNVDs3Zs3KG1U6V63L3MILKMqf3EkDaeIEgJPVteM2A/VUulb7aZFnyU0aSw/n2Nfb2on77sULpo8Zl8ev+M/PNJoaxDdu1V7kezBFJ+aIbPwZ6foi0wP5XghM0d6mwHcdsvqGKKJ+ATBJdVog33eSx3t8L/Q9GfizCOH76dvg5PvyocA83wt8NyWj90rEsz51G5x9X3UKaCO9wHdvIE8CSidgpcqUwL5dT+AT6W1U3+OB1yWg3AwcVpkSxPflh4G23At806nahduAqnTcfE11OhDf7tfAJu4FvncDj3Abchr4jsp04H27fOAX1AS+zwN3cRuyB2iiMh2o7/bAXmo2qO9jQEtuQ+jMrakyHdCWZd880uVGvql9ktuAr9PxfYnqdBD4fhw4Wj70PQv4JbcBNJ4UqEwJgW+3FOge+qaZaJBElV8BH6tMCaHvB3mDr1HfvwWOlZOwZxUwTGVKCH27uUCPwHcOna4dJCrcRYf3t1SnhMj33UDROvXtBgC764oiauVlHTYpIPLtptBWDXznUPxII5GuIV3GnrvK69QQ890g5tt1IXl65ahObTu+x9Gf+mh6iPl2/WO+XUM6ZgIKU2fbHY/5dh8AByqqdm7EPu960ctf0UiKqFKzmqpiaNC09X11KmnHMAzDMAzDMAzDMIqhcrrur2YwePGiRQsXfjTtrYybq849NnbXKaDwo97f9v1+O3dO9Yp4YMvO+Sqd675jx7rmqplx8o4L5w3UbNvQJVnc5uMXxxl/I4HI/4mGiJz3NQicekYid5B8WhSxBuit0rmdtGS8auJm+S/hcCsO/E17IQ/J6y6Sc8C+7Xnr/8Vv+KjG3IMHqLdk4roFRzk8XGJDgP0iJOWXr9K5ZvySougGC/k+s2cDB4l2FBizbPnaLTsLLtDn2Ld7+8a85d/zL7w4yHd5buuPBT7zyXbXnNa4y7/7NTNJ92JV5TgwWGIVz2tqTRglBqN9xb5FtNwCFER3mg9lpmkvlsC3u+IwIPtVUnwranjp3J+AExVY0FaG3H99A5jDrYc+zpvxQOjbPUz/8ISXxEGgqcokCH27qUAPEU8ApyuLEgp0g7s8n3q9hewEdwglefJORYqEnzPy7QqBviqlc7fKJIh8DwvWQvv3LRGeV4DPZUC83x8PK2gDywKBTuA6jk6DF7Qf9z0JGKPSuf1AY5VJEPleBDzF7U1kL17ZUJ36tUS9SzvCPQYciY7aK2mhcy8AazQQ970U6KlSdltmvvPiCH23Bs5Jnpo2a2ZibDPgy6uuI5NcLMOjhNIZGEoNBRv4QMz3rRT1tQjM3jLxfS0Z0DvvzwPLRQR8CGgN0qv0IhogfUf4BOAqsdVRkUHou9kCYKIoYU/ivnH2OI0lepQ49xowzStlQjTLyOvu0A5Rl7rcPhntI/Y9cuDAKdto0WSNMbuS962s9/MODXxDRATQBwkyfHSEY6dqph/wBxEU16w3+Q54yUc8NK0m7HvE0Nd7DZtB47Df1yOBCbIogGak33lVlWacjLQ8maktggZRnesj34cy5pkdZXReVhpAq+KZoTswUyIB88Pp423gU2Cz7xA0xx/36k4aavxcT75PUvOjORQJauCY7WXkW1I3s6lpm3nmSWWSX2Nj+mQV6O830iNojv+wo+dsMNeTb/9ZZgMfiPBsLTPf7eiqhBpyt8cHPFeTUz8b0njc13UFLgSZSj62IvxcT76PiriRQloDx9BsVka+76EVXeZcDWrilTy5wYXgs8B5amhgGCt9nuMzkE9Hvg/JUj5R/uIVE+61ZIj5fhQ4yO20sOZOoAOzM7fl6AqDK05akkN/xs0AXqwWcETnevKt17t8IfNNLwm6tC0j34OAxdxykWP07Yeuu/3FNp23fjKnA3cFtzzHV5EIQxeFsph8c1kQsxh4WaVz68rK90Sy0ULUdFIvipKqTF/2QH50uq9FivcATbGx/cIpcJ7r6XXBCN8+PtivTdz3gB65uS+NoatU9Pex2+lYxN+n/P6RDoP+QWqcBOnoCaa//nSFSF8xlgE/1whDJx6P/+R7mw+4rxbFLlDou13CvgPO9tGYKzdaQ8wICf2AVB1RBF0jjZQ5PjpMnOvh53ryvcUHnKO3eV8l19Uk6fuv4o3GgKXdrtEQ045Ww2wfqiUmdHZGV93P0JIrOgCztC9cfwK4IdM3D/gq+bI9Sd+uknCp9iKqN27Z+rZoOHBVq6pgqlSlLZ0RYXygfCxbH9eVLItvGIZhGIZhGIbxf0tafxqvDF6sLFkS3kK+suu8wi/4p/EdNUAs2LFKFTN3x0afr3puVd78x0UxPfPy/E2TpgsWcaZ++oierUopfL8YoiQ9oN/sWxdqH1h4gw85VwRICtazOkiZ8C2j6LeAUwH/IYbLf3uivFqSnAMO7d+bv23TulVrfaQPryz4afzp4DcXJfjezC9eJJKI+z6Yv3E5LwSWxu/hJ0V0k1AZRmsa73duk2OkbxHJP1Us0XdYlRD3/YqI2t15eZLZeSXbN98B9vkmosH+MOFTsu9pgO6pYnw716IAWK06QbJ906rfUUnwDW+/wUv2Xf8o8Kx0ivUtDwnIVZ0cWb65jiOW4eBUgd/gJfv+btfwnnGxvvnuOa5XnRhZvvsB8fGOUzrLRJTimz9cN+kV77vKyXhRR0Jk+Z4EvKZSqAccEEHrLtF3W+CwvMmUYn1zti6qbUqILN9Lgdhk41wO7WNJTpbmm1P1YrME30OAd1UmBvnundutM0MG3KfAw36BchaQsrZSfbcBinjoLMF3F2CDysQg3wE0/F1CTUNd4glqR0r1zXllfq5ICb5/CPxTZWLEfHen7ufAfX6BQtcBkpss3TdXtl1Xom86ubeqTIzzQK0agiQYyEdYksdU8wlXedJPKb45dTVaaiaK8/1m7FIgKch3VAAop37sF88ynvjMN/mOZaK+5Pt22uB1S/L9XpDhSpAs37TCjEeEdNaELNcGxC6PDgafIvDNzxYZV5Lv9WUwfmf5zs06hdYGlTTTgR+LYCoEo3rkm0vK6tLoX4zvp2lRLMuVDFm+r/4io/arCa3SP77q1fi+fgBY4FXomx9iMGFssb43lMHwne3bDQTywyRrbdrDetg8RZ8gTEKuCguRIt/VLwAzi/NNZyXuV50c2b655OSQP+dcowPAmeB71iwgz19x5YyOngexJfTNtVhEtu8WXCSW8XSaZMj2zQ+XQdGKkR3bdpzBPnwpNcG1MJjcrf3zo2iMDyenmO/K/+ZXhL63jh8+fM52DkVFQgnyJd+uUVAJTewPbdPXTt5ynpVhsXrMt3uOF4W+Qz6OzucEoevTLN/O/VF/Gr+we+avBQZIDeHptbHtR+NN6JurfIp87eZD8v84uWte38wn0yRHpctUxGnQtE3zOrH5MaBCvTa++C7g0prXqspEMv/FvIFhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZhGIZRFjj3Xx48OCT0EbYFAAAAAElFTkSuQmCC"
    ''' <summary>
    ''' Starts as Nothing, so code must check for that before drawing or copying it.
    ''' </summary>
    Public remoteGoogleImage As Image = Nothing

End Module
