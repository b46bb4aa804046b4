<?php // Placeholder for the _b_filelist.php script of the ArecX6 web server: the real script is not part of this source.
